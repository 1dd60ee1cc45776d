' Repackages a MapInfo workspace through a late-bound MapInfo automation object. CreateLayersArray
' scans the input WOR for Open Table lines and runs the workspace in MapInfo. It records each
' table's type, map window and layer in ARR_LAYERS_INFO, and each window in ARR_WINDOW. PackingWOR
' then rereads the same file, commits each table into the output folder and replays any stored
' structure script through ChangeTableStructure. It builds the new workspace text line by line in
' My.Application.WOR_FILE_TEXT, which FinalizeWOR writes to disk. Rasters behind image tables are
' gathered by PrepCreateEmptyRaster and SearchRaster into ARR_RASTER and handled by CreateRaster,
' while column edits flow from ReadTableStructure through ARR_FIELDS into
' Apply_Change_Table_Structure. CreateLayersArray must run first, because the other methods index
' its arrays and PackingWOR sizes its progress bar from LineCount.
Imports WOR_PACK_NET.Package
Imports System.Text
Imports System.IO
Imports System.Math
Imports System.Text.RegularExpressions
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Package
    ''' <summary>
    ''' One column per MapInfo window, in the order NumWindows enumerates them. Row 0 holds the
    ''' zero-based position, row 1 the window name and row 2 the WinType code. CreateLayersArray
    ''' fills it, and MapSaver derives the column count as Length / 3 from these three rows.
    ''' </summary>
    Public ARR_WINDOW As Object(,)
    ''' <summary>
    ''' One column per Open Table line of the input workspace, in file order. Row 0 is the alias,
    ''' row 1 the TableType and row 2 the name of the map window showing the table. Row 3 is that
    ''' window's ID, row 4 the layer number and row 5 the image table path (or ""). Row 6 flags a
    ''' stored structure script and row 7 holds that script's StringBuilder. The layout is (row,
    ''' column) because ReDim Preserve can only grow the last dimension, and every reader counts
    ''' columns as Length / 8.
    ''' </summary>
    Public ARR_LAYERS_INFO As Object(,)
    ''' <summary>
    ''' Row 0 is an image file path and row 1 the RasterCopy mode that CreateRaster switches on.
    ''' PrepCreateEmptyRaster fills row 0 and leaves one extra empty column at the end, and the
    ''' column count is read as Length / 2.
    ''' </summary>
    Public ARR_RASTER As Object(,)
    ''' <summary>
    ''' Reset and counted by CreateLayersArray, once per ReadLine including the final read that
    ''' reaches end of file. PackingWOR uses the value as its progress maximum and then keeps adding
    ''' to it while it reads the file a second time.
    ''' </summary>
    Public LineCount As Integer
    ''' <summary>
    ''' Eleven rows per table column, built by ReadTableStructure. Rows 0 to 4 hold the column's
    ''' name, type, width, indexed flag and editable flag as read. Rows 5 to 10 hold a working copy
    ''' headed by the 1-based column number in row 5, which the Apply methods match against the
    ''' grid's code column.
    ''' </summary>
    Public ARR_FIELDS As Object(,)

    ''' <summary>
    ''' Late-bound MapInfo automation object created in New. Every Do and Eval call goes through it,
    ''' so the methods that use it depend on the tables and windows left open by earlier calls in
    ''' the same session.
    ''' </summary>
    Private MI As Object
    Private objFontCopy As FontCopier
    ''' <summary>
    ''' Set by SearchRaster to the path read from a table's File line, even when SearchRaster then
    ''' returns "". It is reset to "" at the start of each SearchRaster call, and
    ''' PrepCreateEmptyRaster reads it right after that call to offer the user a manual choice.
    ''' </summary>
    Private UNKNOWN_RASTER As String

#Region "Константы"
    ''' <summary>
    ''' Info codes passed to the MapBasic functions WindowInfo, TableInfo, LayerInfo, MapperInfo,
    ''' ColumnInfo, SelectionInfo and ObjectInfo, which are evaluated through MI. Several codes
    ''' share a value because they are read against different kinds of object.
    ''' </summary>
    Private Const WIN_INFO_TYPE As Integer = 3
    Private Const WIN_MAPPER As Integer = 1

    Private Const WIN_INFO_NAME As Integer = 1

    Private Const TAB_INFO_TYPE As Integer = 3

    Private Const LAYER_INFO_NAME As Integer = 1
    Private Const LAYER_INFO_PATH As Integer = 8

    Private Const MAPPER_INFO_LAYERS As Integer = 9

    Private Const TAB_INFO_NCOLS As Integer = 4

    Private Const COL_INFO_NAME As Integer = 1
    Private Const COL_INFO_NUM As Integer = 2
    Private Const COL_INFO_TYPE As Integer = 3
    Private Const COL_INFO_WIDTH As Integer = 4
    Private Const COL_INFO_DECPLACES As Integer = 5
    Private Const COL_INFO_INDEXED As Integer = 6
    Private Const COL_INFO_EDITABLE As Integer = 7

    Private Const SEL_INFO_TABLENAME As Integer = 1
    Private Const SEL_INFO_SELNAME As Integer = 2
    Private Const SEL_INFO_NROWS As Integer = 3

    Private Const OBJ_INFO_TYPE As Integer = 1
    Private Const OBJ_INFO_PEN As Integer = 2
    Private Const OBJ_INFO_SYMBOL As Integer = 2
    Private Const OBJ_INFO_TEXTFONT As Integer = 2

    Private Const OBJ_INFO_BRUSH As Integer = 3
    Private Const OBJ_INFO_NPNTS As Integer = 20
    Private Const OBJ_INFO_TEXTSTRING As Integer = 3

    Private Const OBJ_INFO_SMOOTH As Integer = 4
    Private Const OBJ_INFO_FRAMEWIN As Integer = 4
    Private Const OBJ_INFO_NPOLYGONS As Integer = 21
    Private Const OBJ_INFO_TEXTSPACING As Integer = 4

    Private Const OBJ_INFO_TEXTJUSTIFY As Integer = 5

    Private Const OBJ_INFO_FRAMETITLE As Integer = 6
    Private Const OBJ_INFO_TEXTARROW As Integer = 6
    Private Const OBJ_INFO_FILLFRAME As Integer = 7

    Private Const OBJ_INFO_REGION As Integer = 8 'Получение объекта региона
    Private Const OBJ_INFO_PLINE As Integer = 9 'Получение объекта полилинии
    Private Const OBJ_INFO_MPOINT As Integer = 10 'Получение объекта мультиточки
    ''' <summary>
    ''' Besides its role as an info code, this value 11 is the prefix length that CreateLayersArray
    ''' and PackingWOR pass to Left. It equals the 11 characters of "Open Table " including the
    ''' trailing space.
    ''' </summary>
    Private Const OBJ_INFO_NONEMPTY As Integer = 11 'Проверка на пустой объект
    Private Const OBJ_INFO_Z_UNIT_SET As Integer = 12 'Проверка, что установлен Z-юнит
    Private Const OBJ_INFO_Z_UNIT As Integer = 13 'Получение Z-юнита
    Private Const OBJ_INFO_HAS_Z As Integer = 14 'Проверка на наличие Z
    Private Const OBJ_INFO_HAS_M As Integer = 15 'Прооверка на наличие M
#End Region

#Region "API"
    ''' <summary>
    ''' These kernel32 imports serve RunProcess, which opens the started program's process, polls
    ''' its exit code and then closes the handle.
    ''' </summary>
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As IntPtr
    Private Declare Function GetExitCodeProcess Lib "kernel32" (ByVal hProcess As IntPtr, ByRef lpExitCode As Integer) As Integer
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Integer
#End Region

#Region "Структуры и перечисления"
    ''' <summary>
    ''' Option set handed to PackingWOR. Within that method only FontCopy, CreateTreeMap,
    ''' CloseUnmapped and PENCopy change what happens, and all twelve members are written to the
    ''' log.
    ''' </summary>
    Public Structure PackSettings
        Dim FontCopy As Boolean
        Dim PENCopy As Boolean
        Dim CreateTreeMap As Boolean
        Dim RasterCopy As Boolean
        Dim OpenWOR As Boolean
        Dim OpenWORFolder As Boolean
        Dim ClearEditable As Boolean
        Dim ClearSelectable As Boolean
        Dim CloseUnmapped As Boolean
        Dim OpenReport As Boolean
        Dim RenameDirectory As Boolean
        Dim ChangeTableStructure As Boolean
    End Structure

    ''' <summary>
    ''' Window type codes as returned by WindowInfo with WIN_INFO_TYPE. CreateLayersArray, MapSaver
    ''' and SetLayerInfo act only on windows of type WIN_MAPPER.
    ''' </summary>
    Public Enum WinType As Short
        WIN_MAPPER = 1
        WIN_BROWSER = 2
        WIN_LAYOUT = 3
        WIN_GRAPH = 4
        WIN_BUTTONPAD = 19
        WIN_TOOLBAR = 25
        WIN_CART_LEGEND = 27
        WIN_3DMAP = 28
        WIN_HELP = 1001
        WIN_MAPBASIC = 1002
        WIN_MESSAGE = 1003
        WIN_RULER = 1007
        WIN_INFO = 1008
        WIN_LEGEND = 1009
        WIN_STATISTICS = 1010
        WIN_MAPINFO = 1011
    End Enum

    ''' <summary>
    ''' Table type codes from TableInfo, stored in row 1 of ARR_LAYERS_INFO. TAB_TYPE_IMAGE marks
    ''' the entries that receive an image table path and are later searched for raster files.
    ''' </summary>
    Public Enum TableType As Short
        TAB_TYPE_BASE = 1
        TAB_TYPE_RESULT = 2
        TAB_TYPE_VIEW = 3
        TAB_TYPE_IMAGE = 4
        TAB_TYPE_LINKED = 5
    End Enum

    ''' <summary>
    ''' Modes read from row 1 of ARR_RASTER. CreateRaster copies the file for RASTER_COPY,
    ''' re-encodes it through CreateQualityRaster for RASTER_LOW_COPY and writes an all-white image
    ''' of the same size for RASTER_COPY_EMPTY. It writes nothing for RASTER_NOCOPY or any other
    ''' value.
    ''' </summary>
    Public Enum RasterCopy As Short
        RASTER_NOCOPY = 0
        RASTER_COPY = 1
        RASTER_LOW_COPY = 2
        RASTER_COPY_EMPTY = 3
    End Enum

    ''' <summary>
    ''' Column type codes as ColumnInfo reports them. GetColumnType maps the localized type labels
    ''' onto these values, and only CHAR and DECIMAL carry a width in ReadTableStructure and in the
    ''' generated Alter Table statements.
    ''' </summary>
    Public Enum COL_TYPE As Short
        COL_TYPE_CHAR = 1
        COL_TYPE_DECIMAL = 2
        COL_TYPE_INTEGER = 3
        COL_TYPE_SMALLINT = 4
        COL_TYPE_DATE = 5
        COL_TYPE_LOGICAL = 6
        COL_TYPE_GRAPHIC = 7
        COL_TYPE_FLOAT = 8
        COL_TYPE_TIME = 37
        COL_TYPE_DATETIME = 38
    End Enum

    ''' <summary>
    ''' Object type codes from ObjectInfo with OBJ_INFO_TYPE, read by DrawThisObject.
    ''' </summary>
    Public Enum OBJ_INFO_TYPES As Short
        OBJ_TYPE_ARC = 1
        OBJ_TYPE_ELLIPSE = 2
        OBJ_TYPE_LINE = 3
        OBJ_TYPE_PLINE = 4
        OBJ_TYPE_POINT = 5
        OBJ_TYPE_FRAME = 6
        OBJ_TYPE_REGION = 7
        OBJ_TYPE_RECT = 8
        OBJ_TYPE_ROUNDRECT = 9
        OBJ_TYPE_TEXT = 10
        OBJ_TYPE_MPOINT = 11
        OBJ_TYPE_COLLECTION = 12
    End Enum

    ''' <summary>
    ''' Selects which property GetRasterProp returns for an image file.
    ''' </summary>
    Public Enum RasterPropertiesFlags As Short
        rasterWidth = 1
        rasterHeight = 2
        rasterDPI = 3
        rasterPixelFormat = 4
    End Enum
#End Region

    '''<summary>
    '''Создание массива с информацией из WOR MapInfo
    '''</summary>
    '''<param name="sFile">Путь к WOR файлу</param>
    Public Sub CreateLayersArray(ByVal sFile As String)
        ' Any runtime error, including one raised by a MapInfo call, jumps to the handler at the
        ' end of the method.
        On Error GoTo ERR_CreateLayerArray
        ' Both arrays start with one empty column and grow only when an entry is found. With no
        ' Open Table lines, ARR_LAYERS_INFO keeps that single empty column, so Length / 8 still
        ' gives 1.
        ReDim ARR_LAYERS_INFO(7, 0)
        ReDim ARR_WINDOW(2, 0)
        Dim OBJ_ENC As System.Text.Encoding
        Dim WinTypeArr As WinType
        Dim counter_arr As Short = 0
        Dim nCount As Short
        Dim TABLE_NUM As Short
        Dim LAYERS_COUNT As Short
        Dim MAP_WIN_ID As Integer
        Dim TxtString As String
        Dim s As Short
        Dim t As Short
        Dim n As Short
        Dim i As Short
        Dim c As Short
        Dim TABLES_COUNT As Short
        Dim WINDOWS_COUNT As Short
        Dim v As String
        Dim c1 As String
        LineCount = 0
        ' Workspace files are read as code page 1251, the same encoding FinalizeWOR uses to write
        ' the new workspace.
        OBJ_ENC = System.Text.Encoding.GetEncoding(1251)
        Dim reader As New StreamReader(sFile, OBJ_ENC)
        'Получаем названия таблиц из WOR
        Do
            TxtString = reader.ReadLine
            LineCount = LineCount + 1
            ' Left with length 11 takes exactly "Open Table " with its trailing space. At end of
            ' file ReadLine gives Nothing and Left returns "", so the final read never matches.
            v = Microsoft.VisualBasic.Left(TxtString, OBJ_INFO_NONEMPTY)
            ' The match is exact and case-sensitive at the start of the line, so an indented or
            ' differently cased Open Table line is not recorded.
            If v = "Open Table " Then
                'Обнаружили строку с открываемой таблицей, определяют её тип
                c = InStr(1, TxtString, " As ")
                ' Keeps the text after " As ". c points at the space before "As", and the four
                ' characters of " As " end at c + 3. For Open Table "C:\a.TAB" As ROADS
                ' Interactive this leaves "ROADS Interactive", which GetOpenTableAlias trims to
                ' ROADS.
                c1 = Microsoft.VisualBasic.Right(TxtString, Len(TxtString) - c - 3)
                c1 = GetOpenTableAlias(c1)
                ' The column is added before the alias is stored, so column k describes the k-th
                ' Open Table line of the file. PackingWOR later meets the same lines in the same
                ' order.
                ReDim Preserve ARR_LAYERS_INFO(7, counter_arr)
                ARR_LAYERS_INFO(0, counter_arr) = c1
                counter_arr = counter_arr + 1
            End If
            ' The end-of-file test comes after counting, so a 40-line file leaves LineCount at 41.
            If TxtString Is Nothing Then Exit Do
        Loop
        reader.Close()
        'Открываем wor-файл
        MI.Do("Run Application " + Chr(34) + sFile + Chr(34))
        'Получаем название слоя и тип таблицы
        TABLES_COUNT = counter_arr
        ' Once MapInfo has run the workspace, each alias found above names an open table.
        ' TableInfo is asked for its type with the alias quoted inside the expression.
        For TABLE_NUM = 0 To TABLES_COUNT - 1
            'Вытаскиваем название таблиц
            ARR_LAYERS_INFO(1, TABLE_NUM) = CType(MI.eval("TableInfo(" & Chr(34) & ARR_LAYERS_INFO(0, TABLE_NUM).ToString & Chr(34) & ", " & TAB_INFO_TYPE & ")"), TableType)
        Next
        'В цикле считаем количество окон и их тип
        WINDOWS_COUNT = MI.eval("NumWindows()")
        TABLE_NUM = 0
        ' Windows are addressed by 1-based position through WindowID(nCount + 1), while ARR_WINDOW
        ' is 0-based. Column nCount therefore describes window nCount + 1.
        For nCount = 0 To WINDOWS_COUNT - 1
            ReDim Preserve ARR_WINDOW(2, nCount)
            WinTypeArr = CType(MI.eval("WindowInfo(WindowID(" & CStr(nCount + 1) & ")," & WIN_INFO_TYPE & ")"), Short)
            ARR_WINDOW(0, nCount) = nCount
            ARR_WINDOW(1, nCount) = MI.eval("WindowInfo(WindowID(" & CStr(nCount + 1) & ")," & WIN_INFO_NAME & ")")
            ARR_WINDOW(2, nCount) = WinTypeArr
            If WinTypeArr = WinType.WIN_MAPPER Then
                'Обнаружция карта
                MAP_WIN_ID = MI.eval("WindowID(" & CStr(nCount + 1) & ")")
                ' MapperInfo with MAPPER_INFO_LAYERS gives the number of layers, and LayerInfo
                ' then addresses them as 1 to that count.
                LAYERS_COUNT = CType(MI.eval("MapperInfo(" & CStr(MAP_WIN_ID) & ", " & MAPPER_INFO_LAYERS & ")"), Short)
                For n = 1 To LAYERS_COUNT
                    'Обходим карту
                    TxtString = CType(MI.eval("LayerInfo(" & CStr(MAP_WIN_ID) & ", " & CStr(n) & ", " & LAYER_INFO_NAME & ")"), String)
                    ' Every alias is compared with every layer name of this map. A match stores
                    ' the window name, window ID and layer number, so a table shown in several map
                    ' windows keeps the last match checked. A non-matching alias whose row 2 is
                    ' still Nothing gets "", while its row 3 stays Nothing, which GetUnmapped
                    ' reads as not on any map.
                    For i = 0 To TABLES_COUNT - 1
                        'Обходим таблицы
                        If TxtString = ARR_LAYERS_INFO(0, i).ToString Then
                            'Проверяем, если текущий слой - не слой поиска
                            ARR_LAYERS_INFO(2, i) = ARR_WINDOW(1, nCount)
                            ARR_LAYERS_INFO(3, i) = MAP_WIN_ID
                            ARR_LAYERS_INFO(4, i) = n
                        ElseIf ARR_LAYERS_INFO(2, i) = Nothing Then
                            ARR_LAYERS_INFO(2, i) = ""
                        End If

                    Next
                Next n
            End If
        Next
        'Сохраняем в массив информацию по изображениям
        For t = 0 To TABLES_COUNT - 1
            ' Row 5 ends as "" for tables that are not image tables. It is also "" for image
            ' tables with no map window, because a row 2 that is still Nothing compares equal to
            ' "" in this string comparison. For mapped image tables, LayerInfo with
            ' LAYER_INFO_PATH supplies the table file path that PrepCreateEmptyRaster later hands
            ' to SearchRaster.
            If ARR_LAYERS_INFO(1, t) = TableType.TAB_TYPE_IMAGE Then
                'Таблица найдена, это таблица изображений. Проверяем, чтобы окно не было ни картой, ни поисковиком
                If ARR_LAYERS_INFO(2, t) = "" Then
                    'Это поисковик или карта является не картой (чтобы не было ошибки произведём следующие присвоения со специальной проверкой)
                    ARR_LAYERS_INFO(5, t) = ""
                Else
                    'Это карта является картой
                    'Получаем путь к таблице изображения
                    ARR_LAYERS_INFO(5, t) = MI.eval("LayerInfo(" & ARR_LAYERS_INFO(3, t) & ", " & ARR_LAYERS_INFO(4, t) & ", " & LAYER_INFO_PATH & ")")
                End If
            Else
                'Это не таблица изображений
                ARR_LAYERS_INFO(5, t) = ""
            End If
        Next
        ' Leaving here keeps a normal run from falling through into the error handler.
        Exit Sub
ERR_CreateLayerArray:
        ' The error is appended to the in-memory log text, with its time, before any message box
        ' is shown.
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      Format(Now, "G") & " - Error " & Err.Number & ": " & Err.Description
        ' Retry re-runs the failing statement through Resume. Any other answer ends the whole
        ' program with End.
        If Err.Number = -2147352567 Then
            s = MsgBox(Err.Description, vbRetryCancel + vbCritical + vbQuestion)
            If s = vbRetry Then
                Resume
            End If
            End
        Else
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical)
            End
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        ' From here on a failing statement is skipped silently. If the automation object cannot be
        ' created, MI stays Nothing and later calls through it fail.
        On Error Resume Next
        WOR_PACK_NET.status.Show()
        ' Every user-visible text in this class is looked up in My.Settings under a key ending in
        ' My.Application.UIL, so each key must exist for the current interface language.
        WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_PACK_INIT_" & My.Application.UIL).ToString, False, 0)
        ' Creates a MapInfo automation instance through its COM ProgID. All MapBasic commands and
        ' expressions in this class are sent to it.
        MI = CreateObject("MapInfo.Application")
    End Sub

    ''' <summary>
    ''' After MI is set to Nothing, any further call through MI fails until a new Package is
    ''' constructed.
    ''' </summary>
    Public Sub UnloadMI()
        'Закрываем все открытые окна
        MI.runmenucommand(113)
        'Выгружаем MapInfo
        MI = Nothing
    End Sub

    ''' <summary>
    ''' PackingWOR calls this at its end, and SaveTempWorkspace calls it between saving and
    ''' reopening a workspace.
    ''' </summary>
    Public Sub CloseAllTable()
        'Закрываем все открытые таблицы
        MI.Do("Close All Interactive")
    End Sub

    ''' <summary>
    ''' Runs the workspace in the same automation instance, then makes MapInfo visible and shows
    ''' three button pads as fixed.
    ''' </summary>
    Public Sub ShowMI_WOR(ByVal sPath As String)
        ' Открываем WOR-файл
        MI.Do("Run Application " + Chr(34) + sPath + Chr(34))
        MI.Visible = True
        MI.Do("Alter ButtonPad ID 4 Show Fixed")
        MI.Do("Alter ButtonPad ID 1 Show Fixed")
        MI.Do("Alter ButtonPad ID 2 Show Fixed")
    End Sub

    '''<summary>
    '''Копирование шрифтов
    '''</summary>
    '''<param name="sTable">Название открываемой таблицы</param>
    '''<param name="sPath">Папка для копирования шрифтов</param>
    Public Sub CopyFont(ByVal sTable As String, ByVal sPath As String)
        Dim objLogFont As String
        Dim NumRow As Double
        Dim Rownum As Double
        Dim objLineObj As String
        Dim objMessage As Windows.Forms.Message
        ' A new FontCopier is created for each call and released at the end.
        Dim objFontCopy As New FontCopier
        Dim strQuery As String
        Dim hWndHandle As IntPtr
        ' objMessage is never assigned, so HWnd is the default handle of the Message structure,
        ' and that is what ReReadFont receives.
        hWndHandle = objMessage.HWnd
        ' From here on a failing statement, such as a MapInfo error on an unusual table, is
        ' skipped and the scan carries on.
        On Error Resume Next
        With MI
            ' sTable is inserted unquoted, so it must be a valid alias. The query replaces
            ' MapInfo's current selection, which the loop below walks with Fetch.
            strQuery = "Select * from " + sTable + " into Selection"
            .Do(strQuery)
            ' The row count of the selection just made.
            NumRow = .Eval("SelectionInfo(" + CStr(SEL_INFO_NROWS) + ")")
            status.prBarFont.Value = 0
            status.prBarFont.Maximum = NumRow - 1
            status.lblStatusFont.Text = ""
            Windows.Forms.Application.DoEvents()
            ' Only selections with one or more rows are scanned.
            If NumRow > 0 Then
                .Do("Fetch First From Selection")
                For Rownum = 1 To NumRow
                    ' The evaluated object is compared as a string with "Text" and "Point". Rows
                    ' holding any other object, or none, only advance the progress display.
                    objLineObj = .Eval("Selection.obj")
                    status.prBarFont.Value = CInt(Rownum)
                    status.lblStatusFont.Text = My.Settings("STATUS_OBJ_" & My.Application.UIL).ToString & NumRow & ": " & objLineObj.ToString
                    Windows.Forms.Application.DoEvents()
                    'Проверка на то, что объект - текст
                    If objLineObj = "Text" Then
                        'Делаем обе проверки, так как LayerInfo не может выдергивать инфу по NODEFX файлу
                        objLogFont = .Eval("StyleAttr((ObjectInfo(Selection.obj,2)),1)")
                        objFontCopy.ReReadFont(objLogFont, sPath, hWndHandle)
                    End If
                    'Проверка на то, что объект - символ
                    If objLineObj = "Point" Then
                        'Делаем обе проверки, так как LayerInfo не может выдергивать инфу по NODEFX файлу
                        objLogFont = .Eval("StyleAttr((ObjectInfo(Selection.obj,2)),5)")
                        objFontCopy.ReReadFont(objLogFont, sPath, hWndHandle)
                    End If
                    ' The first row is fetched before the loop, so each pass reads the current row
                    ' and then advances. Moving this line would shift every read by one row.
                    .Do("Fetch Next From Selection")
                Next
            End If
            ' Closing the Selection query releases it, so a later Select into Selection starts
            ' fresh.
            .Do("Close Table Selection")
        End With
        objFontCopy = Nothing
    End Sub

    '''<summary>
    '''Сохранение таблицы в выходную папку
    '''</summary>
    '''<param name="sName">Имя таблицы</param>
    '''<param name="sOutputName">Путь для сохранения таблицы</param>
    Public Sub CommitTable(ByVal sName As String, ByVal sOutputName As String)
        ' sOutputName comes without an extension and ".tab" is appended here. For example,
        ' CommitTable("ROADS", "D:\out\Map_1\ROADS") saves the open table ROADS as
        ' D:\out\Map_1\ROADS.tab in native format with the WindowsCyrillic charset.
        MI.Do("Commit Table " & sName & " As " & Chr(34) & sOutputName & ".tab" & Chr(34) & " TYPE NATIVE" & " Charset " & Chr(34) & "WindowsCyrillic" & Chr(34))
    End Sub

    '''<summary>
    '''Сохранение файла спецификации MapInfo - MapInfo.PEN
    '''</summary>
    '''<param name="CopyTo">Стартовая папка</param>
    Public Sub SavePEN(ByVal CopyTo As String)
        On Error Resume Next
        Dim PENFILE As String

        ' LocateFile$ with argument 3 returns the path MapInfo reports for this file. The copy
        ' keeps the file's name, so CopyTo must end with a separator, as PackingWOR's "\support\"
        ' does.
        PENFILE = MI.Eval("LocateFile$(3)")
        ' FileSystem.CopyFile does not overwrite an existing target. Under On Error Resume Next, a
        ' failed copy leaves no trace.
        FileSystem.CopyFile(PENFILE, CopyTo & FileSystem.GetFileInfo(PENFILE).Name.ToString)
    End Sub

    '''<summary>
    '''Получение кодеков изображений
    '''</summary>
    '''<param name="mimeType">Тип кодека</param>
    '''<returns>Возвращает объект кодека изображений</returns>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        ' Linear search of the installed GDI+ encoders by MIME type. It returns Nothing when none
        ' matches.
        Dim j As Integer
        Dim encoders() As ImageCodecInfo
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then Return encoders(j)
        Next
        Return Nothing
    End Function

    '''<summary>
    '''Сжатие изображений и перекачка в указанную выходную папку
    '''</summary>
    '''<param name="sInputPath">Путь к обрабатываемому изображению</param>
    '''<param name="sOutputPath">Путь для сохранения изображения</param>
    '''<param name="mimeType">Тип файла</param>
    Public Sub CreateQualityRaster(ByVal sInputPath As String, ByVal sOutputPath As String, ByVal mimeType As String)
        ' GDI+ reads and writes a path as it is given; GetFullPath gives it this system's separators.
        Dim myBitMap As New Bitmap(Path.GetFullPath(sInputPath))
        Dim myEncoderParameter As EncoderParameter
        Dim myEncoderParameters As EncoderParameters
        Dim myImageCodecInfo As ImageCodecInfo
        Dim myEncoder As System.Drawing.Imaging.Encoder
        ' The extension picks the encoder, and anything unlisted falls back to JPEG. A ".jpeg" or
        ' ".tiff" target therefore receives JPEG data under that name.
        Select Case mimeType
            Case ".jpg"
                myImageCodecInfo = GetEncoderInfo("image/jpeg")
            Case ".png"
                myImageCodecInfo = GetEncoderInfo("image/png")
            Case ".bmp"
                myImageCodecInfo = GetEncoderInfo("image/bmp")
            Case ".tif"
                myImageCodecInfo = GetEncoderInfo("image/tiff")
            Case ".gif"
                myImageCodecInfo = GetEncoderInfo("image/gif")
            Case Else
                myImageCodecInfo = GetEncoderInfo("image/jpeg")
        End Select
        ' A single Encoder.Quality parameter with value 1 is passed. JPEG reads quality on a 0 to
        ' 100 scale, so this asks for close to the smallest output.
        myEncoderParameters = New EncoderParameters(1)
        myEncoder = System.Drawing.Imaging.Encoder.Quality
        myEncoderParameter = New EncoderParameter(myEncoder, 1)
        myEncoderParameters.Param(0) = myEncoderParameter
        ' GDI+ keeps the source file open until the bitmap is disposed, so sOutputPath must differ
        ' from sInputPath.
        myBitMap.Save(Path.GetFullPath(sOutputPath), myImageCodecInfo, myEncoderParameters)
        myBitMap.Dispose()
    End Sub

    '''<summary>
    '''Создание "пустого" изображения
    '''</summary>
    '''<param name="sInputPath">Путь к обрабатываемому изображению</param>
    '''<param name="sOutputPath">Путь для сохранения изображения</param>
    '''<param name="mimeType">Тип файла</param>
    Public Sub CreateEmptyRaster(ByVal sInputPath As String, ByVal sOutputPath As String, ByVal mimeType As String)
        Dim bm As Bitmap
        Dim format As System.Drawing.Imaging.ImageFormat
        Dim x As Integer
        Dim y As Integer
        Dim pixel As Color
        Dim null_pixel As Color
        ' Same extension mapping as CreateQualityRaster, expressed as an ImageFormat. Unlisted
        ' extensions are saved as JPEG.
        Select Case mimeType
            Case ".jpg"
                format = System.Drawing.Imaging.ImageFormat.Jpeg
            Case ".png"
                format = System.Drawing.Imaging.ImageFormat.Png
            Case ".bmp"
                format = System.Drawing.Imaging.ImageFormat.Bmp
            Case ".tif"
                format = System.Drawing.Imaging.ImageFormat.Tiff
            Case ".gif"
                format = System.Drawing.Imaging.ImageFormat.Gif
            Case Else
                format = System.Drawing.Imaging.ImageFormat.Jpeg
        End Select
        Try
            ' The second argument turns on colour management while loading.
            bm = New Bitmap(Path.GetFullPath(sInputPath), True)
            ' Every pixel is overwritten with opaque white from FromArgb(255, 255, 255), so the
            ' output keeps the source's width and height but none of its content. A 1000 x 800
            ' image takes 800000 SetPixel calls.
            For x = 0 To bm.Width - 1
                For y = 0 To bm.Height - 1
                    pixel = bm.GetPixel(x, y)
                    null_pixel = Color.FromArgb(255, 255, 255)
                    bm.SetPixel(x, y, null_pixel)
                Next
            Next
            bm.Save(Path.GetFullPath(sOutputPath), format)
            bm.Dispose()
        Catch err As System.ArgumentException
        End Try
    End Sub

    '''<summary>
    '''Поик растров на основе таблицы
    '''</summary>
    '''<param name="sTABPath">Путь таблицы</param>
    '''<returns>Возвращает путь до найденного растра</returns>
    Public Function SearchRaster(ByVal sTABPath As String) As String
        ' Any failing statement is skipped. A row 5 that is "" or a table file that cannot be
        ' opened ends with "" returned.
        On Error Resume Next
        Dim myPos As Integer
        Dim sRasterPath As String = ""
        Dim OBJ_ENC As System.Text.Encoding
        Dim FullName, FileExtension As String
        Dim addPath As String
        OBJ_ENC = System.Text.Encoding.GetEncoding(1251)
        Dim reader As New StreamReader(sTABPath, OBJ_ENC)
        'First raster = null, if did not find nothing, unknown_raster = the last file, if we don't find anything, we will signal it
        UNKNOWN_RASTER = ""
        Do
            Dim TxtString As String = reader.ReadLine
            ' Binary InStr looks for "  File" with two leading spaces anywhere in the line. The
            ' first such line decides the result, because each branch below returns.
            myPos = InStr(TxtString, "  File", CompareMethod.Binary)
            If myPos <> 0 Then
                ' Every branch below returns, so the file is closed here.
                reader.Close()
                'Сохраняем путь изображения, с отбрезаным мусором в строке
                addPath = Microsoft.VisualBasic.Mid(TxtString, Positive("9"), Microsoft.VisualBasic.Len(TxtString) - 9)
                UNKNOWN_RASTER = addPath
                'Проверка расширения найденного файла-изображения
                FileExtension = FileSystem.GetFileInfo(addPath).Extension.ToString
                If FileExtension = ".jpg" Or FileExtension = ".bmp" Or FileExtension = ".gif" Or FileExtension = ".png" Or FileExtension = ".tif" Then
                    'Проверка на существоние файла в этом пути
                    If FileSystem.FileExists(FileSystem.GetFileInfo(addPath).FullName.ToString) Then
                        'Сохраняем название файла в папке DATA с путём
                        sRasterPath = FileSystem.GetFileInfo(addPath).FullName.ToString
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("REPORT_RASTER_REF_" & My.Application.UIL).ToString & sRasterPath
                        Return sRasterPath
                    Else
                        'Проверка на наличие изображения в папке подальше (в папке со всеми таблицами)
                        Dim filename_s As String
                        ' Fallback: a file with the same name in the folder that holds the image
                        ' table itself.
                        filename_s = FileSystem.GetFileInfo(addPath).Name
                        FullName = FileSystem.GetFileInfo(sTABPath).Directory.ToString & "\" & filename_s
                        If FileSystem.FileExists(FullName) Then
                            sRasterPath = FullName
                            My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                            Format(Now, "G") & " - " & My.Settings("REPORT_RASTER_REF_" & My.Application.UIL).ToString & sRasterPath
                            Return sRasterPath
                        Else
                            sRasterPath = ""
                            Return sRasterPath
                        End If
                    End If
                Else
                    sRasterPath = ""
                    Return sRasterPath
                End If
            End If
            ' Reaching end of file without a File line ends the loop with sRasterPath still "" and
            ' UNKNOWN_RASTER still "".
            If TxtString Is Nothing Then
                Exit Do
            End If
        Loop
        reader.Close()
        Return sRasterPath
    End Function

    '''<summary>
    '''The number written in sNumber, as a positive whole number
    '''</summary>
    Private Function Positive(ByVal sNumber As String) As Integer
        ' CInt parses the text and Abs drops any sign, so "9" gives 9 and "-9" also gives 9.
        Return Abs(CInt(sNumber))
    End Function

    '''<summary>
    '''Получение свойств изображения
    '''</summary>
    '''<param name="sRaster">Путь изображения</param>
    '''<param name="nFlags">Тип свойства</param>
    '''<returns>Возвращаемое свойство</returns>
    Public Function GetRasterProp(ByVal sRaster As String, ByVal nFlags As RasterPropertiesFlags) As String
        ' The result is the property turned into text. A flag outside the four listed values
        ' returns "".
        GetRasterProp = ""
        ' The image is loaded in full just to read one property, and the file stays open until
        ' Dispose at the end.
        Dim myBitMap As New Bitmap(Path.GetFullPath(sRaster), True)

        If nFlags = RasterPropertiesFlags.rasterWidth Then
            GetRasterProp = myBitMap.Width
        End If

        If nFlags = RasterPropertiesFlags.rasterHeight Then
            GetRasterProp = myBitMap.Height
        End If

        If nFlags = RasterPropertiesFlags.rasterDPI Then
            ' DPI reports the horizontal resolution only.
            GetRasterProp = myBitMap.HorizontalResolution
        End If

        If nFlags = RasterPropertiesFlags.rasterPixelFormat Then
            GetRasterProp = myBitMap.PixelFormat.ToString
        End If
        myBitMap.Dispose()
    End Function

    '''<summary>
    '''Получение псевдонима открываемой таблицы
    '''</summary>
    '''<param name="TableName">Название таблицы</param>
    '''<returns>Возвращает псевдоним таблицы</returns>
    Private Function GetOpenTableAlias(ByVal TableName As String) As String
        Dim sAlias As String = ""
        Dim Position As Short

        ' The keywords are tried in the order Interactive, ReadOnly, Hide, and the text before the
        ' first one found is the alias, so "ROADS Hide" gives ROADS. Text containing none of the
        ' three returns "".
        Position = InStr(1, TableName, " Interactive")
        If Position > 0 Then
            sAlias = Microsoft.VisualBasic.Left(TableName, Position - 1)
        Else
            Position = InStr(1, TableName, " ReadOnly")
            If Position > 0 Then
                sAlias = Microsoft.VisualBasic.Left(TableName, Position - 1)
            Else
                Position = InStr(1, TableName, " Hide")
                If Position > 0 Then
                    sAlias = Microsoft.VisualBasic.Left(TableName, Position - 1)
                End If
            End If
        End If

        Return sAlias
    End Function

    '''<summary>
    '''Упаковка WOR файла
    '''</summary>
    '''<param name="packSet">Настройки упаковки</param>
    Public Sub PackingWOR(ByVal packSet As WOR_PACK_NET.Package.PackSettings)
        ' Any runtime error jumps to the same kind of handler as in CreateLayersArray, with Retry
        ' offered for one error number.
        On Error GoTo ERR_PackingWOR
        'Процесс упаковки
        Dim TxtString As String
        Dim v As String
        Dim c As Short
        Dim c1 As String
        Dim i As Short
        Dim FullName As String
        Dim s As Short

        'Создаём лог на основе заголовка приложения
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "->" & " " & My.Application.Info.Title & " " & "v" & My.Application.Info.Version.ToString & _
                                      " " & "-" & " " & My.Application.Info.Trademark
        'BEGIN TRANSACTION
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Package started at " & Format(Now, "G")
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "MapInfo WOR to package: " & My.Application.WOR_INPUT_PATH
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "New MapInfo WOR: " & My.Application.WOR_OUTPUT_PATH
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Copy Raster: " & packSet.RasterCopy
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Clear Editable: " & packSet.ClearEditable
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Clear Selectable: " & packSet.ClearSelectable
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Change Table Structure: " & packSet.ChangeTableStructure
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Create Tree: " & packSet.CreateTreeMap
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Rename Directories Manually: " & packSet.RenameDirectory
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Close Unmapped Layers: " & packSet.CloseUnmapped
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Copy Fonts: " & packSet.FontCopy
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Copy PEN: " & packSet.PENCopy
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Open WOR: " & packSet.OpenWOR
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Open Folder: " & packSet.OpenWORFolder
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Open Report: " & packSet.OpenReport

        ' The status form may already have been closed by an earlier step such as MapSaver or
        ' CreateRaster, so it is shown again here.
        If Not WOR_PACK_NET.status.Visible Then
            WOR_PACK_NET.status.Show()
        End If

        WOR_PACK_NET.status.ShowStatus(My.Settings("MSG_START_PACK_" & My.Application.UIL).ToString, False, 0)
        WOR_PACK_NET.status.ShowStatus("Run Application " + Chr(34) + My.Application.WOR_INPUT_PATH + Chr(34), True, 0)
        ' LineCount must already hold the value left by CreateLayersArray for the same file.
        WOR_PACK_NET.status.prBar.Maximum = LineCount
        Dim OBJ_ENC As System.Text.Encoding
        OBJ_ENC = System.Text.Encoding.GetEncoding(1251)
        ' The input workspace is read again in the same encoding and line order as in
        ' CreateLayersArray, so each Open Table line here corresponds to one ARR_LAYERS_INFO
        ' column.
        Dim reader As New StreamReader(My.Application.WOR_INPUT_PATH, OBJ_ENC)
        c = 0
        Do
            TxtString = reader.ReadLine
            LineCount = LineCount + 1
            ' Same 11-character prefix test as in CreateLayersArray, so exactly the same lines are
            ' treated as tables.
            v = Microsoft.VisualBasic.Left(TxtString, OBJ_INFO_NONEMPTY)
            'BEGIN STATUS
            If v = "Open Table " Then
                'Обнаружили строку с открываемой таблицей, определяют её имя
                i = InStr(1, TxtString, " As ")
                ' Same slicing as in CreateLayersArray, so c1 equals the alias stored in row 0 of
                ' ARR_LAYERS_INFO.
                c1 = Microsoft.VisualBasic.Right(TxtString, Len(TxtString) - i - 3)
                c1 = GetOpenTableAlias(c1)
                'TABLE INITIALIZE
                'Копируем шрифты, делаем это в первую очередь
                If packSet.FontCopy Then
                    ' Fonts are copied before the table is committed, while it is still open in
                    ' MapInfo under its alias. The support folder is created on first use.
                    WOR_PACK_NET.status.lblStatusFont.Visible = True
                    WOR_PACK_NET.status.prBarFont.Visible = True
                    Windows.Forms.Application.DoEvents()
                    If Not FileSystem.DirectoryExists(My.Application.WOR_OUTPUT_DIR & "\support") Then
                        FileSystem.CreateDirectory(My.Application.WOR_OUTPUT_DIR & "\support")
                    End If
                    WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_COPY_FONT_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\support\", True, c)
                    CopyFont(c1, My.Application.WOR_OUTPUT_DIR & "\support\")
                End If

                ' GetUnmapped returns True only for an alias found in ARR_LAYERS_INFO with no
                ' window ID in row 3. An alias missing from the array is treated as mapped.
                If GetUnmapped(c1) = False Then
                    'TABLE IS STANDART MAPPED
                    If packSet.CreateTreeMap Then
                        'CREATING MAP STRUCTURE
                        FullName = CreateFullName(c1)
                        ' The committed copy, not the source table, is what ChangeTableStructure
                        ' then opens and alters with the stored script.
                        CommitTable(c1, My.Application.WOR_OUTPUT_DIR & "\" & FullName)
                        ChangeTableStructure(c1, My.Application.WOR_OUTPUT_DIR & "\" & FullName)
                        WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_COMMIT_TABLE_" & My.Application.UIL).ToString & c1 & My.Settings("STATUS_COMMIT_TO_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & FullName & ".tab", True, c)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                                      Format(Now, "G") & " - " & "CommitTable: " & FullName & ".tab"
                        ' The rewritten line gives the path relative to the new workspace, without
                        ' ".tab", and always ends in Interactive, whatever options the input line
                        ' had.
                        Me.WriteWOR("Open Table " + Chr(34) + FullName + Chr(34) + " As " + c1 + " Interactive")
                    Else
                        'NOT CREATING MAP STRUCTURE
                        CommitTable(c1, My.Application.WOR_OUTPUT_DIR & "\" & c1)
                        ChangeTableStructure(c1, My.Application.WOR_OUTPUT_DIR & "\" & c1)
                        WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_COMMIT_TABLE_" & My.Application.UIL).ToString & c1 & My.Settings("STATUS_COMMIT_TO_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & c1 & ".tab", True, c)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                                      Format(Now, "G") & " - " & "CommitTable: " & c1 & ".tab"
                        Me.WriteWOR("Open Table " + Chr(34) + c1 + Chr(34) + " As " + c1 + " Interactive")
                    End If
                Else
                    'TABLE IS UNMAPPED
                    If packSet.CloseUnmapped = False Then
                        'TABLE COMMIT
                        If Not FileSystem.DirectoryExists(My.Application.WOR_OUTPUT_DIR & "\UNMAPPED") Then
                            FileSystem.CreateDirectory((My.Application.WOR_OUTPUT_DIR & "\UNMAPPED"))
                        End If
                        CommitTable(c1, My.Application.WOR_OUTPUT_DIR & "\UNMAPPED\" & c1)
                        ChangeTableStructure(c1, My.Application.WOR_OUTPUT_DIR & "\UNMAPPED\" & c1)
                        WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_COMMIT_TABLE_" & My.Application.UIL).ToString & c1 & My.Settings("STATUS_COMMIT_TO_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\UNMAPPED\" & c1 & ".tab", True, c)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                                      Format(Now, "G") & " - " & "CommitTable /Unmapped/: " & c1 & ".tab"
                        Me.WriteWOR("Open Table " + Chr(34) + "UNMAPPED\" + c1 + Chr(34) + " As " + c1 + " Interactive")
                    End If
                End If
                ' The font progress controls are hidden after every table, whether or not fonts
                ' were copied.
                WOR_PACK_NET.status.lblStatusFont.Visible = False
                WOR_PACK_NET.status.prBarFont.Visible = False
            Else
                'TABLE IS NOT OPENING
                WOR_PACK_NET.status.ShowStatus(TxtString, True, c)
                Me.WriteWOR(TxtString)
            End If
            ' c counts the lines read and is passed to ShowStatus as the progress position.
            c = c + 1
            If TxtString Is Nothing Then Exit Do
        Loop
        reader.Close()

        'PEN work
        If packSet.PENCopy Then
            WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_SAVE_PEN_" & My.Application.UIL).ToString, False, 0)
            ' The support folder may already exist from the font step; it is created only when
            ' missing.
            If Not System.IO.Directory.Exists(My.Application.WOR_OUTPUT_DIR & "\support") Then
                System.IO.Directory.CreateDirectory(My.Application.WOR_OUTPUT_DIR & "\support")
            End If
            ' The trailing separator is required because SavePEN appends the file name directly.
            Me.SavePEN(My.Application.WOR_OUTPUT_DIR & "\support\")
        End If

        'PACKAGE CLOSE
        WOR_PACK_NET.status.prBar.Value = WOR_PACK_NET.status.prBar.Maximum
        ' At this point the new workspace exists only as text in memory; FinalizeWOR has to be
        ' called to write it.
        WOR_PACK_NET.status.ShowStatus("", False, 0)
        WOR_PACK_NET.status.prBar.Visible = False
        'CLOSE ALL TABLES
        Me.CloseAllTable()
        WOR_PACK_NET.status.Close()
        Exit Sub
ERR_PackingWOR:
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      Format(Now, "G") & " - Error " & Err.Number & ": " & Err.Description
        ' Same retry-or-end handling as in CreateLayersArray.
        If Err.Number = -2147352567 Then
            s = MsgBox(Err.Description, vbRetryCancel + vbCritical + vbQuestion)
            If s = vbRetry Then
                Resume
            End If
            End
        Else
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical)
            End
        End If
    End Sub

    '''<summary>
    '''Сохранение таблиц-картинок
    '''</summary>
    Public Sub MapSaver()
        On Error Resume Next
        Dim WinApp As Short
        Dim WinCount As Int32
        Dim MapWinName As String
        ' Three rows per column, so Length / 3 gives the window count. With no windows the single
        ' empty column is visited and skipped.
        WinCount = CInt(ARR_WINDOW.Length / 3)
        For WinApp = 0 To WinCount - 1
            If ARR_WINDOW(2, WinApp) = WinType.WIN_MAPPER Then
                ' Each character outside \w becomes "_", so "Map 1: Roads" becomes Map_1__Roads.
                ' Letters of any script count as \w, so Cyrillic names survive.
                MapWinName = System.Text.RegularExpressions.Regex.Replace(ARR_WINDOW(1, WinApp).ToString, "[^\w]", "_", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_SEARCH_MAP_WIN_" & My.Application.UIL).ToString & MapWinName, False, 0)
                ' An existing folder is left as it is; only a missing one is created and reported.
                If Not System.IO.Directory.Exists(My.Application.WOR_OUTPUT_DIR & "\" & MapWinName) Then
                    System.IO.Directory.CreateDirectory(My.Application.WOR_OUTPUT_DIR & "\" & MapWinName)
                    WOR_PACK_NET.status.ShowStatus(My.Settings("STATUS_CREATE_DIR_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & MapWinName, False, 0)
                End If
            End If
        Next WinApp
        ' The status form is closed here, which is why PackingWOR shows it again if needed.
        WOR_PACK_NET.status.Close()
    End Sub

    '''<summary>
    '''Формирование полного пути сохранения таблицы
    '''</summary>
    '''<param name="sShortName">Название таблицы</param>
    '''<returns>Возвращает полный путь с названем папок, вложенных в карты</returns>
    Private Function CreateFullName(ByVal sShortName As String) As String
        'Строка начинается с символа подчёркивания, сделаем проверку
        CreateFullName = sShortName
        Dim LayersArrayCount As Integer
        Dim MapWinName As String
        ' The table name is compared with each alias, ignoring case, in four ways: directly, with
        ' a leading underscore added to the name, after turning non-word characters into
        ' underscores, and with a leading underscore added to that converted name. The first match
        ' picks the folder.
        For LayersArrayCount = 0 To CInt(ARR_LAYERS_INFO.Length / 8 - 1)
            If LCase(sShortName) = LCase(ARR_LAYERS_INFO(0, LayersArrayCount)) Or LCase(sShortName) = "_" + LCase(ARR_LAYERS_INFO(0, LayersArrayCount)) _
            Or LCase(Regex.Replace(sShortName, "[^\w]", "_", RegexOptions.IgnoreCase)) = LCase(ARR_LAYERS_INFO(0, LayersArrayCount).ToString) _
            Or "_" + LCase(Regex.Replace(sShortName, "[^\w]", "_", RegexOptions.IgnoreCase)) = LCase(ARR_LAYERS_INFO(0, LayersArrayCount).ToString) Then
                ' The folder is the map window name from row 2 with the same underscore
                ' replacement as MapSaver. The returned name keeps sShortName as given: raster
                ' name "Ortho 2" matching alias Ortho_2 in window "Map 1" gives Map_1\Ortho 2.
                MapWinName = System.Text.RegularExpressions.Regex.Replace(ARR_LAYERS_INFO(2, LayersArrayCount), "[^\w]", "_", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                CreateFullName = MapWinName + "\" + sShortName
                Exit For
            End If
        Next
        ' A table with "" in row 2 yields "\name", and the leading separator is stripped so it
        ' lands in the output root. A name that matches no alias is returned unchanged.
        If CreateFullName.StartsWith("\") Then
            CreateFullName = CreateFullName.Substring(1)
        End If
    End Function

    '''<summary>
    '''Заполнение нового WOR-файла
    '''</summary>
    '''<param name="txt">Текст новой строки</param>
    Private Sub WriteWOR(ByVal txt As String)

        ' Lines accumulate in memory with CRLF endings. Nothing reaches disk until FinalizeWOR.
        My.Application.WOR_FILE_TEXT = My.Application.WOR_FILE_TEXT & txt & vbCrLf

    End Sub

    '''<summary>
    '''Запись в LOG-файл
    '''</summary>
    '''<param name="StartupPath">Директория, куда записывать лог-файл</param>
    Public Sub WriteLOG(ByVal StartupPath As String)
        ' The file is opened for appending in the system's default encoding, and the whole log
        ' text is written each time. Calling this twice without clearing WOR_LOG_TEXT repeats the
        ' earlier entries.
        Using sw As StreamWriter = New StreamWriter(StartupPath & "\" & "wor_pack.txt", True, System.Text.Encoding.Default)
            sw.Write(My.Application.WOR_LOG_TEXT)
            sw.Close()
        End Using
    End Sub

    '''<summary>
    '''Формирование WOR-файла
    '''</summary>
    Public Sub FinalizeWOR()
        Dim OBJ_ENC As System.Text.Encoding
        OBJ_ENC = System.Text.Encoding.GetEncoding(1251)
        ' Overwrites WOR_OUTPUT_PATH with the collected workspace text in code page 1251, the
        ' encoding the input was read with.
        Using sw As StreamWriter = New StreamWriter(My.Application.WOR_OUTPUT_PATH, False, OBJ_ENC)
            sw.Write(My.Application.WOR_FILE_TEXT)
            sw.Close()
        End Using
    End Sub

    '''<summary>
    '''Вывод ошибок
    '''</summary>
    Private Sub ShowError()
        ' Reads the global Err object, so it only reports something meaningful right after an
        ' error has been raised.
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical)
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                                      "Error " & Err.Number & ": " & Err.Description & ", " & _
                                      Format(Now, "G")
    End Sub

    '''<summary>
    '''Запуск сторонних процессов из указанной локации
    '''</summary>
    '''<param name="ProgramName">Путь запускаемой программы</param>
    '''<param name="WaitFor">Флаг ожидания завершения программы</param>
    Public Sub RunProcess(ByVal ProgramName As String, ByVal WaitFor As Boolean)
        'Возращаем HANDLE нашего процесса
        Dim MyProcessID As Long
        ' Shell runs before On Error Resume Next, so a program that cannot be started raises its
        ' error to the caller. With WaitFor set, Shell itself waits for the program to end.
        MyProcessID = Shell(ProgramName, vbNormalFocus, WaitFor)
        Dim MyProcessHandle As IntPtr
        Dim ExitCode As Integer
        On Error Resume Next
        ' The process is opened by the ID Shell returned, with access mask &H400.
        MyProcessHandle = OpenProcess(&H400, 0, MyProcessID)
        If Err.Number <> 0 Then
            MsgBox(My.Settings("ERR_RUN_APP_" & My.Application.UIL).ToString & ProgramName, vbCritical, )
        Else
            ' The exit code is polled in a busy loop, with Windows messages pumped between checks
            ' so the forms keep repainting. The loop repeats while the code reads 259.
            Do
                GetExitCodeProcess(MyProcessHandle, ExitCode)
                Windows.Forms.Application.DoEvents()
            Loop While ExitCode = 259
            ' The handle is closed only on this path, after the wait loop ends.
            CloseHandle(MyProcessHandle)
        End If
    End Sub

    '''<summary>
    '''Проверка перед вызовом процедуры создания изображений
    '''</summary>
    Public Sub PrepCreateEmptyRaster()
        On Error Resume Next
        ' Starts with one empty column, so each raster added grows the array and the last column
        ' stays empty.
        ReDim ARR_RASTER(1, 0)
        Dim i As Integer
        Dim temporary_COUNTER As Short = 1
        Dim layerType As Short
        Dim answer As Short
        Dim OpenDialog As Windows.Forms.OpenFileDialog
        ' Every ARR_LAYERS_INFO entry of type TAB_TYPE_IMAGE is examined, and its row 5 table path
        ' is resolved through SearchRaster.
        For i = 0 To CInt(ARR_LAYERS_INFO.Length / 8 - 1)
            ' Get Information detection on layer
            layerType = ARR_LAYERS_INFO(1, i)
            If layerType = TableType.TAB_TYPE_IMAGE Then
                'Table is raster
                Dim rastName As String
                rastName = ARR_LAYERS_INFO(5, i).ToString
                ' SearchRaster also sets UNKNOWN_RASTER, which the else branch below reads, so no
                ' other SearchRaster call may come between the two.
                rastName = SearchRaster(rastName)
                'Checking on available raster image inside folder where wor WOR is located, if it does not exist, check on path
                If rastName <> "" Then
                    'rastName <> "", we found something
                    ReDim Preserve ARR_RASTER(1, temporary_COUNTER)
                    ' With temporary_COUNTER at 1, the first raster grows the array to (1, 1) and
                    ' is stored at column 0; the counter becomes 2. After k rasters there are k +
                    ' 1 columns, the last one empty. Row 1 is not set here.
                    ARR_RASTER(0, temporary_COUNTER - 1) = rastName
                    temporary_COUNTER = temporary_COUNTER + 1
                Else
                    'If we found unknown report
                    If UNKNOWN_RASTER <> "" Then
                        'Show message box and ask user for choice rastName
                        answer = MsgBox(My.Settings("MGS_FOUND_RASTER_" & My.Application.UIL).ToString & UNKNOWN_RASTER & My.Settings("MGS_RASTER_NOEXISTS_" & My.Application.UIL).ToString & vbCrLf & My.Settings("MGS_RASTER_QUE_" & My.Application.UIL).ToString, vbQuestion + vbYesNo)
                        ' The user is asked only when the table named a file that could not be
                        ' found. Answering No skips the raster.
                        If answer = vbYes Then
                            OpenDialog = New Windows.Forms.OpenFileDialog
                            OpenDialog.Title = My.Settings("DLG_CHOOSE_RASTER_" & My.Application.UIL).ToString & UNKNOWN_RASTER
                            OpenDialog.Filter = "JPEG file Interchange Format (*.JPG)|*.jpg|Windows Bitmap (*.BMP)|*.bmp|Graphics Interchange Format (*.GIF)|*.gif|Portable Network Graphics (*.PNG)|*.png|Tagged Image File Format (*.TIF)|*.tif|All Files (*.*)|*.*"
                            OpenDialog.CheckFileExists = True
                            OpenDialog.ShowReadOnly = False
                            OpenDialog.CheckPathExists = True
                            OpenDialog.Multiselect = False

                            ' The dialog result is not checked. Instead, a non-empty file name
                            ' that exists on disk is taken as the choice and appended the same way
                            ' as a found raster.
                            OpenDialog.ShowDialog()
                            If Not OpenDialog.FileName = "" And System.IO.File.Exists(OpenDialog.FileName) Then
                                ReDim Preserve ARR_RASTER(1, temporary_COUNTER)
                                ARR_RASTER(0, temporary_COUNTER - 1) = OpenDialog.FileName
                                temporary_COUNTER = temporary_COUNTER + 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    '''<summary>
    '''Процедура обработки изображений
    '''</summary>
    Public Sub CreateRaster(Optional ByVal TreeMap As Boolean = False)
        On Error Resume Next
        Dim j As Short
        Dim raster_name As String = ""
        Dim raster_ext As String = ""
        Dim FullName As String
        status.Visible = True
        ' The progress maximum is the column count, including the trailing empty column left by
        ' PrepCreateEmptyRaster.
        status.prBar.Maximum = CInt(ARR_RASTER.Length / 2)
        status.ShowStatus(My.Settings("STATUS_PREP_COPY_RASTER_" & My.Application.UIL).ToString, True, 0)
        For j = 0 To CInt(ARR_RASTER.Length / 2 - 1)
            raster_name = FileSystem.GetFileInfo(ARR_RASTER(0, j).ToString).Name()
            raster_ext = FileSystem.GetFileInfo(ARR_RASTER(0, j).ToString).Extension.ToString
            ' Cutting the last four characters assumes a dot and a three-letter extension:
            ' photo.jpg gives photo, while photo.jpeg would give "photo.".
            raster_name = Microsoft.VisualBasic.Left(raster_name, Microsoft.VisualBasic.Len(raster_name) - 4)
            ' An empty name or extension, as from the trailing empty column, ends the whole method
            ' at that point.
            If raster_name = "" Or raster_ext = "" Then Exit Sub
            status.ShowStatus(My.Settings("STATUS_CUR_RASTER_" & My.Application.UIL).ToString & raster_name & raster_ext, True, j)
            Select Case ARR_RASTER(1, j)
                'Search varring
                Case RasterCopy.RASTER_COPY
                    ' With the tree layout, CreateFullName places the raster in the folder of the
                    ' map whose table alias matches the raster's file name; otherwise it goes into
                    ' the output root.
                    If TreeMap Then
                        'If TreeMap
                        FullName = CreateFullName(raster_name)
                        System.IO.File.Copy(ARR_RASTER(0, j).ToString, My.Application.WOR_OUTPUT_DIR & "\" & FullName & raster_ext)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("LOG_RASTER_COPY_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & FullName & raster_ext
                    Else
                        'Not TreeMap
                        System.IO.File.Copy(ARR_RASTER(0, j).ToString, My.Application.WOR_OUTPUT_DIR & "\" & raster_name & raster_ext)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("LOG_RASTER_COPY_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & raster_name & raster_ext
                    End If
                ' Re-encoding passes the extension on as mimeType, so CreateQualityRaster chooses
                ' the encoder from it.
                Case RasterCopy.RASTER_LOW_COPY
                    If TreeMap Then
                        'If TreeMap
                        FullName = CreateFullName(raster_name)
                        CreateQualityRaster(ARR_RASTER(0, j).ToString, My.Application.WOR_OUTPUT_DIR & "\" & FullName & raster_ext, raster_ext)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("LOG_LOWRASTER_COPY_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & FullName & raster_ext
                    Else
                        'Not TreeMap
                        CreateQualityRaster(ARR_RASTER(0, j).ToString, My.Application.WOR_OUTPUT_DIR & "\" & raster_name & raster_ext, raster_ext)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("LOG_LOWRASTER_COPY_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & raster_name & raster_ext
                    End If
                ' The blank copy keeps the source's size and format, with all content turned
                ' white.
                Case Package.RasterCopy.RASTER_COPY_EMPTY
                    If TreeMap Then
                        'If TreeMap
                        FullName = CreateFullName(raster_name)
                        CreateEmptyRaster(ARR_RASTER(0, j).ToString, My.Application.WOR_OUTPUT_DIR & "\" & FullName & raster_ext, raster_ext)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("LOG_EMPTYRASTER_COPY_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & FullName & raster_ext
                    Else
                        'Not TreeMap
                        CreateEmptyRaster(ARR_RASTER(0, j).ToString, My.Application.WOR_OUTPUT_DIR & "\" & raster_name & raster_ext, raster_ext)
                        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & _
                        Format(Now, "G") & " - " & My.Settings("LOG_EMPTYRASTER_COPY_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & raster_name & raster_ext
                    End If
            End Select
            ' Progress advances by column index, and DoEvents lets the status form repaint between
            ' files.
            status.prBar.Value = CInt(j)
            Windows.Forms.Application.DoEvents()
        Next
        status.Close()
    End Sub

    ''' <summary>
    ''' Writes an HTML report of ARR_LAYERS_INFO to sFile, one table row per entry, showing rows 0
    ''' to 4: alias, table type, window name, window ID and layer number.
    ''' </summary>
    Private Sub HTMLExport(ByVal sFile As String, ByVal sTitle As String, ByVal sName As String)
        Dim HTML_CODE As New System.Text.StringBuilder
        HTML_CODE.Append("<html><head><title>" + sTitle + "</title><style>")
        HTML_CODE.Append("td{border: solid 1px #666666; text-align: center; font-family: Verdana, Tahoma, SansSerif}")
        HTML_CODE.Append("td:hover{background-color: #FF9966; border: solid 1px #666666; text-align: center; font-family: Verdana, Tahoma, SansSerif}")
        HTML_CODE.Append("td.bold{font-weight: bold}")
        HTML_CODE.Append("a{color: #333333}")
        HTML_CODE.Append("a:hover{color: #cc6633;text-decoration: underline}")
        HTML_CODE.Append("body{background-color: white;}")
        HTML_CODE.Append("table{font-size: 12px; border: solid 1px #666666;}")
        HTML_CODE.Append("div{font-size: 8pt; color: #666666}")
        HTML_CODE.Append("</style></head><body><h2 align=center>" & sName & "</h2><h4>Date: " & Format(Now, "G") & "</h4>")
        HTML_CODE.Append("<table width=100% border=0 cellpadding=0 cellspacing=0 align=center")
        ' Length / 8 is exact because ARR_LAYERS_INFO always has eight rows.
        Dim obj_count As Short = ARR_LAYERS_INFO.Length / 8
        ' Only the first five rows of each entry are shown, matching the five header cells.
        Dim f_count As Short = 5
        Dim i As Short
        Dim z As Short
        Dim cr_val As String

        'LayersInfo

        HTML_CODE.Append("<th>")
        HTML_CODE.Append("<td class='bold'>LayerName</td><td class='bold'>TAB_INFO_TYPE</td><td class='bold'>WIN_INFO_NAME</td><td class='bold'>WindowID</td><td class='bold'>LayerNum</td>")
        HTML_CODE.Append("</th>")
        For i = 0 To obj_count - 1
            HTML_CODE.Append("<tr>")
            For z = 0 To f_count - 1
                ' Entries never assigned show as the word Nothing, while "" shows as a
                ' non-breaking space so the cell keeps its border.
                If ARR_LAYERS_INFO(z, i) = Nothing Then
                    cr_val = "Nothing"
                Else
                    cr_val = ARR_LAYERS_INFO(z, i).ToString
                End If
                If cr_val = "" Then
                    HTML_CODE.Append("<td>&nbsp;</td>")
                Else
                    HTML_CODE.Append("<td>" & cr_val & "</td>")
                End If
            Next
            HTML_CODE.Append("</tr>")
        Next

        HTML_CODE.Append("</table><br /><br /><div><a href=mailto:support@mail.example>support@mail.example</a></div></body></html>")
        Dim OBJ_ENC As System.Text.Encoding
        OBJ_ENC = System.Text.Encoding.GetEncoding(1251)
        ' The report is written in code page 1251 and replaces any existing file.
        Using sw As StreamWriter = New StreamWriter(sFile, False, OBJ_ENC) 'Путь и название файла документа
            sw.Write(HTML_CODE.ToString)
            sw.Close()
        End Using
    End Sub

    '''<summary>
    '''Получение информации по слоям
    '''</summary>
    Public Sub SetLayerInfo(ByVal Selectable As Boolean, ByVal Editable As Boolean)
        ' Each failing statement is skipped, so a MapInfo error on one layer does not stop the
        ' rest.
        On Error Resume Next
        Dim sCommand As String
        Dim c1, nLayer, nLayers As Short
        Dim WinID As Integer
        Dim WinTypeArrL As WinType
        Dim WinCount As Short
        WinCount = MI.eval("NumWindows()")
        For c1 = 0 To WinCount - 1
            WinTypeArrL = MI.eval("WindowInfo(WindowID(" & CStr(c1 + 1) & ")," & WIN_INFO_TYPE & ")")
            If WinTypeArrL = WinType.WIN_MAPPER Then
                WinID = MI.eval("WindowID(" & CStr(c1 + 1) & ")")
                nLayers = MI.eval("MapperInfo(" & CStr(WinID) & ", " & MAPPER_INFO_LAYERS & ")")
                ' Layers are numbered from 0 up to the count inclusive, so a map with 3 layers
                ' gets four commands, for layers 0, 1, 2 and 3.
                For nLayer = 0 To nLayers
                    ' A True argument turns the setting off. Window 3, layer 2, with both True
                    ' gives "Set Map Window 3 Layer 2 Editable Off Selectable Off", and with both
                    ' False the command carries no clause.
                    sCommand = "Set Map Window " & WinID & " Layer " & nLayer
                    If Editable = True Then
                        sCommand = sCommand + " Editable Off"
                    End If
                    If Selectable = True Then
                        sCommand = sCommand + " Selectable Off"
                    End If
                    MI.Do(sCommand)
                Next nLayer
            End If
        Next c1
    End Sub

    '''<summary>
    '''Сохраняем файл-проект для любых действий
    '''</summary>
    '''<param name="SaveTo">Путь сохранения файла</param>
    Public Sub SaveTempWorkspace(ByVal SaveTo As String)
        ' The workspace is saved, every table is closed, and the saved file is run again, so the
        ' session afterwards holds exactly what was saved under SaveTo.
        MI.Do("Save Workspace As " + Chr(34) + SaveTo + Chr(34))
        Me.CloseAllTable()
        MI.Do("Run Application " + Chr(34) + SaveTo + Chr(34))
    End Sub

    '''<summary>
    '''Проверка таблицы на признак непривязанной таблицы
    '''</summary>
    '''<param name="sTableName">Название таблицы</param>
    '''<returns>Возвращает TRUE, если таблица не привязана к карте, иначе FALSE
    '''</returns>
    Private Function GetUnmapped(ByVal sTableName As String) As Boolean
        Dim i As Short
        For i = 0 To CInt(ARR_LAYERS_INFO.Length / 8 - 1)
            ' True when the alias is found with no window ID in row 3. An alias that is not found,
            ' or that has an ID, leaves the function at its default False.
            If sTableName = ARR_LAYERS_INFO(0, i) And ARR_LAYERS_INFO(3, i) = Nothing Then
                GetUnmapped = True
                Return GetUnmapped
            End If
        Next
    End Function

    '''<summary>
    '''Изменение структуры таблиц
    '''</summary>
    '''<param name="sTable">Название таблицы</param>
    '''<param name="sPath">Путь приведения таблицы</param>
    Private Sub ChangeTableStructure(ByVal sTable As String, ByVal sPath As String)
        Dim i As Integer
        Dim strIndex As String
        On Error Resume Next
        ' Only the first entry that matches the alias and has row 6 set to True is processed.
        ' Entries where row 6 was never set compare as not True.
        For i = 0 To CInt(ARR_LAYERS_INFO.Length / 8 - 1)
            If sTable = ARR_LAYERS_INFO(0, i).ToString And ARR_LAYERS_INFO(6, i) = True Then
                Dim LayerStructArr() As String
                ' AppendLine ends each statement with the system's line break (CR LF on Windows, LF
                ' under Mono). Splitting on LF leaves a trailing CR that Trim removes, and the empty
                ' piece after the last LF is skipped.
                LayerStructArr = ARR_LAYERS_INFO(7, i).ToString.Split(Chr(10))
                ' The committed copy is opened under the fixed alias REBUILD_TABLE, so the stored
                ' statements can be pointed at it instead of the source table.
                MI.Do("Open Table " + Chr(34) + sPath + Chr(34) + " as REBUILD_TABLE")
                For Each sLine As String In LayerStructArr
                    ' Statements were built against the original alias, so " ROADS (" becomes "
                    ' REBUILD_TABLE ("; "Alter Table ROADS (Drop NAME)" thus becomes "Alter Table
                    ' REBUILD_TABLE (Drop NAME)". Index statements use the same pattern and are
                    ' redirected too.
                    strIndex = sLine.Replace(" " & sTable & " (", " REBUILD_TABLE (").Trim
                    If strIndex <> "" Then
                        MI.Do(strIndex)
                        status.ShowStatus(My.Settings("STATUS_CHANGE_STRUCTURE_" & My.Application.UIL).ToString & sLine, False, 0)
                    End If
                Next
                ' Commit writes the altered structure into the copy, and closing it frees the
                ' REBUILD_TABLE alias for the next table.
                MI.Do("Commit Table REBUILD_TABLE")
                MI.Do("Close Table REBUILD_TABLE")
                Exit For
            End If
        Next i
    End Sub

    '''<summary>
    '''Чтение структуры таблицы и создание массива ARR_FIELDS, содержащего данные о таблице
    '''</summary>
    '''<param name="sTableName">Название таблицы</param>
    Public Sub ReadTableStructure(ByVal sTableName As String)
        Dim ColName As String
        Dim ColType As Package.COL_TYPE
        Dim ColWidth As String = ""
        Dim j As Short
        Dim IsIndex As Boolean
        Dim ColCount As Short
        ' sTableName goes into the expression unquoted, so it must be a valid alias. With 0
        ' columns the array gets an empty second dimension and the loop does not run.
        ColCount = MI.Eval("TableInfo(" & sTableName & "," & TAB_INFO_NCOLS & ")")
        ' Eleven rows per column, indexed 0 to 10; every reader divides Length by 11.
        ReDim ARR_FIELDS(10, ColCount - 1)
        For j = 1 To ColCount
            ' Columns are addressed by their positional names COL1, COL2 and so on, which keeps
            ' the loop independent of the real column names.
            ColName = MI.Eval("ColumnInfo(" & sTableName & ",""COL" & CStr(j) & """," & COL_INFO_NAME & ")")
            ColType = MI.Eval("ColumnInfo(" & sTableName & ",""COL" & CStr(j) & """," & COL_INFO_TYPE & ")")
            ' Only the exact result "F" counts as not indexed; any other result marks the column
            ' as indexed.
            If MI.Eval("ColumnInfo(" & sTableName & ",""COL" & CStr(j) & """," & COL_INFO_INDEXED & ")") = "F" Then
                IsIndex = False
            Else
                IsIndex = True
            End If
            ' Width is read only for CHAR and DECIMAL columns; every other type stores "" in rows
            ' 2 and 8.
            If ColType = COL_TYPE.COL_TYPE_CHAR Or ColType = COL_TYPE.COL_TYPE_DECIMAL Then
                ColWidth = MI.Eval("ColumnInfo(" & sTableName & ",""COL" & CStr(j) & """," & COL_INFO_WIDTH & ")").ToString
                ARR_FIELDS(2, j - 1) = ColWidth
            Else
                ARR_FIELDS(2, j - 1) = ""
            End If
            'COL_INFO_NAME
            ARR_FIELDS(0, j - 1) = ColName
            'COL_INFO_NUM
            ARR_FIELDS(1, j - 1) = ColType
            'COL_INFO_Width
            'COL_INFO_INDEXED
            ARR_FIELDS(3, j - 1) = IsIndex
            'COL_INFO_Editable
            ARR_FIELDS(4, j - 1) = False
            'COL_INFO_NEWCODECOLUMN
            ARR_FIELDS(5, j - 1) = j
            'COL_INFO_NEWNAMECOLUMN
            ARR_FIELDS(6, j - 1) = ColName
            'COL_INFO_NEWTYPECOLUMN
            ARR_FIELDS(7, j - 1) = ColType
            'COL_INFO_NEWWIDTHCOLUMN
            ARR_FIELDS(8, j - 1) = ARR_FIELDS(2, j - 1)
            'COL_INFO_NEWINDEXCOLUMN
            ARR_FIELDS(9, j - 1) = IsIndex
            'COL_INFO_NEWEDITABLECOLUMN
            ARR_FIELDS(10, j - 1) = False
        Next j
    End Sub

    '''<summary>
    '''Получение данных таблиц и вывод в DataGrindView
    '''</summary>
    '''<param name="sTableName">Название таблицы</param>
    '''<param name="ReturnValueTo">Таблица для отрисовки данных</param>
    Public Sub ReadTableData(ByVal sTableName As String, ByVal ReturnValueTo As System.Windows.Forms.DataGridView)
        Dim i, j As Integer
        Dim v As Integer
        ' Only rows that have an object are copied into SEL_TMP. The row count below comes from
        ' SelectionInfo, which describes this query as the current selection.
        MI.Do("SELECT * FROM " & sTableName & " INTO SEL_TMP WHERE Object")
        v = MI.Eval("SelectionInfo(" & SEL_INFO_NROWS & ")")
        With ReturnValueTo
            .RowCount = 0
            .ColumnCount = 0
            .Columns.Add("RowID", "RowID")
            ' ARR_FIELDS must have been built by ReadTableStructure for the same table, since it
            ' supplies one grid column per table column after the RowID column.
            For j = 0 To ARR_FIELDS.Length / 11 - 1
                .Columns.Add(ARR_FIELDS(0, j).ToString, ARR_FIELDS(0, j).ToString)
            Next j
            MI.Do("Fetch First From SEL_TMP")
            For i = 0 To v - 1
                .Rows.Add()
                ' Grid column j and MapBasic COL(j) are both 1-based past the RowID column, so
                ' table column j lands in grid column j.
                For j = 1 To CInt(ARR_FIELDS.Length / 11)
                    .Item("RowID", i).Value = MI.Eval("SEL_TMP.RowID")
                    .Item(j, i).Value = MI.Eval("SEL_TMP.COL(" & j & ")")
                Next j
                MI.Do("Fetch Next From SEL_TMP")
            Next
        End With
    End Sub

    ''' <summary>
    ''' Builds MapBasic statements that turn the table's read structure (ARR_FIELDS) into the grid's
    ''' layout. The grid columns are read as: 0 name, 1 localized type label, 2 size, 3 index flag,
    ''' 4 code. The script is stored in the table's ARR_LAYERS_INFO entry for ChangeTableStructure
    ''' to replay at packing time; nothing is sent to MapInfo here.
    ''' </summary>
    Public Sub Apply_Change_Table_Structure(ByVal grdFields As System.Windows.Forms.DataGridView, ByVal sTableName As String)
        Dim i, j As Short
        Dim sColumnType As String
        Dim Deleted As Boolean = False
        Dim OrderFields As String = ""
        'StringBuilder, contain InstructionExpression
        Dim InstructionExpression As New System.Text.StringBuilder

        'DELETE FIELDS
        For j = 0 To CInt(ARR_FIELDS.Length / 11 - 1)
            ' A field is dropped when its code in row 5 matches no grid row's code; the inner loop
            ' stops at the first match. Codes 1, 2, 3 against grid codes 1, 3, 1001 drop field 2.
            ' With an empty grid the inner loop never runs, and nothing is dropped.
            Deleted = False
            'Set comparing NewCode and Deleting Code
            Dim Str_NewCode As String = ARR_FIELDS(5, j).ToString
            For i = 0 To grdFields.RowCount - 1
                'If Not DeletedCode Return TRUE Then
                If Not Str_NewCode = grdFields(4, i).Value.ToString Then
                    Deleted = True
                Else
                    Deleted = False
                    Exit For
                End If
            Next i
            'If Not DeleteCode Then path IS TRUE Then
            If Deleted = True Then
                'Next code
                InstructionExpression.AppendLine("Alter Table " & sTableName & " (Drop " & ARR_FIELDS(6, j).ToString & ")")
            End If
        Next j

        ' Codes above 1000 mark grid rows for new fields. Existing fields carry their column
        ' numbers 1, 2 and so on from ReadTableStructure, so they stay at or below 1000 for tables
        ' of up to 1000 columns.
        For i = 0 To grdFields.RowCount - 1
            'If Field is new AND COL_INFO_NEWCODECOLUMN higher 1000
            If CShort(grdFields(4, i).Value) > 1000 Then
                'Get current type column from grdFields grid
                'Determines his current column type
                sColumnType = grdFields(1, i).Value.ToString
                ' New field names have each non-word character replaced by "_", so "Road name" is
                ' added as Road_name with the size checked by GetColumnSize.
                Select Case GetColumnType(sColumnType)
                    Case COL_TYPE.COL_TYPE_CHAR
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Add " & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & " " & GetColumnTypeStr(sColumnType) & "(" & GetColumnSize(grdFields(2, i).Value.ToString, COL_TYPE.COL_TYPE_CHAR) & "))")
                    Case COL_TYPE.COL_TYPE_DECIMAL
                        ' DECIMAL fields always get 16 decimal places after the width.
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Add " & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & " " & GetColumnTypeStr(sColumnType) & "(" & GetColumnSize(grdFields(2, i).Value.ToString, COL_TYPE.COL_TYPE_DECIMAL) & ",16))")
                    Case Else
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Add " & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & " " & GetColumnTypeStr(sColumnType) & ")")
                End Select
            End If
            'Check for Indexing
            If grdFields(3, i).Value = True Then
                ' An index statement is emitted for every grid row: Create when the index box is
                ' checked, Drop otherwise, for new and existing fields alike.
                InstructionExpression.AppendLine("Create Index On " & sTableName & " (" & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & ")")
            Else
                InstructionExpression.AppendLine("Drop Index " & sTableName & " (" & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & ")")
            End If
        Next i
        'Code and processing FieldIndex by column
        For i = 0 To grdFields.RowCount - 1
            ' The field's new name in the form it is written in, which Modify also uses after the Rename.
            Dim sNewName As String = Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase)
            'If current code column equal Old code for column
            For j = 0 To CInt(ARR_FIELDS.Length / 11 - 1)
                ' An existing field is found by its code, and its name and type are compared with
                ' the values read earlier in rows 6 and 7.
                If grdFields(4, i).Value.ToString = ARR_FIELDS(5, j).ToString Then
                    'Rename field name
                    'If current FieldsName not equal old Filedname
                    If Not sNewName = ARR_FIELDS(6, j).ToString Then
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Rename " & ARR_FIELDS(6, j).ToString & " " & sNewName & ")")
                    End If
                    'Change DataType
                    sColumnType = grdFields(1, i).Value.ToString
                    ' A Modify is emitted only when the type changes; a new width with an
                    ' unchanged type produces no statement.
                    If ARR_FIELDS(7, j) <> GetColumnType(sColumnType) Then
                        Select Case GetColumnType(sColumnType)
                            Case COL_TYPE.COL_TYPE_CHAR
                                InstructionExpression.AppendLine("Alter Table " & sTableName & " (Modify " & sNewName & " " & GetColumnTypeStr(sColumnType) & "(" & GetColumnSize(grdFields(2, i).Value.ToString, COL_TYPE.COL_TYPE_CHAR) & "))")
                            Case COL_TYPE.COL_TYPE_DECIMAL
                                InstructionExpression.AppendLine("Alter Table " & sTableName & " (Modify " & sNewName & " " & GetColumnTypeStr(sColumnType) & "(" & GetColumnSize(grdFields(2, i).Value.ToString, COL_TYPE.COL_TYPE_DECIMAL) & ",16))")
                            Case Else
                                InstructionExpression.AppendLine("Alter Table " & sTableName & " (Modify " & sNewName & " " & GetColumnTypeStr(sColumnType) & ")")
                        End Select
                    End If
                End If
            Next j
        Next i
        ' Every grid row, in grid order, goes into the final Order statement with the same
        ' underscore replacement.
        For i = 0 To grdFields.RowCount - 1
            OrderFields = OrderFields + "," + Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase)
        Next i
        ' Dropping the first character removes the leading comma, so the grid needs at least one
        ' row: with none, Substring(1) on an empty string throws.
        OrderFields = OrderFields.Substring(1)
        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Order " & OrderFields & ")")

        ' Statement order in the script is drops, adds, index changes, renames, type changes, then
        ' Order. The script replaces any earlier one stored for this alias, and row 6 set to True
        ' lets ChangeTableStructure find it.
        For i = 0 To CInt(ARR_LAYERS_INFO.Length / 8 - 1)
            If sTableName = ARR_LAYERS_INFO(0, i) Then
                ARR_LAYERS_INFO(6, i) = True
                ARR_LAYERS_INFO(7, i) = InstructionExpression
                Exit For
            End If
        Next i
        ' Only the local reference is cleared; the builder stored in row 7 stays intact.
        InstructionExpression = Nothing
    End Sub

    ''' <summary>
    ''' Builds only the additive part of the script: Add statements for rows whose code is above
    ''' 1000, plus a Create or Drop Index per grid row. No drops, renames, type changes or
    ''' reordering are emitted.
    ''' </summary>
    Public Sub Apply_Change_Table_Structure_Ident(ByVal grdFields As System.Windows.Forms.DataGridView, ByVal sTableName As String)
        Dim i As Short
        Dim type As String
        Dim InstructionExpression As New System.Text.StringBuilder
        For i = 0 To grdFields.RowCount - 1
            'If Field is new AND COL_INFO_NEWCODECOLUMN higher 1000
            If CShort(grdFields(4, i).Value) > 1000 Then
                'Get current type column from grdFields grid
                'Determines his current column type
                type = grdFields(1, i).Value.ToString
                Select Case GetColumnType(type)
                    Case COL_TYPE.COL_TYPE_CHAR
                        'Change for table type column
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Add " & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & " " & GetColumnTypeStr(type) & "(" & GetColumnSize(grdFields(2, i).Value.ToString, COL_TYPE.COL_TYPE_CHAR) & "))")
                    Case COL_TYPE.COL_TYPE_DECIMAL
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Add " & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & " " & GetColumnTypeStr(type) & "(" & GetColumnSize(grdFields(2, i).Value.ToString, COL_TYPE.COL_TYPE_DECIMAL) & ",16))")
                    Case Else
                        InstructionExpression.AppendLine("Alter Table " & sTableName & " (Add " & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & " " & GetColumnTypeStr(type) & ")")
                End Select
            End If
            'Check for Indexing
            If grdFields(3, i).Value = True Then
                InstructionExpression.AppendLine("Create Index On " & sTableName & " (" & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & ")")
            Else
                InstructionExpression.AppendLine("Drop Index " & sTableName & " (" & Regex.Replace(grdFields(0, i).Value.ToString, "[^\w]", "_", RegexOptions.IgnoreCase) & ")")
            End If
        Next i

        ' The result replaces any script already stored for the alias and sets row 6, exactly as
        ' Apply_Change_Table_Structure does.
        For i = 0 To CInt(ARR_LAYERS_INFO.Length / 8 - 1)
            If sTableName = ARR_LAYERS_INFO(0, i) Then
                ARR_LAYERS_INFO(6, i) = True
                ARR_LAYERS_INFO(7, i) = InstructionExpression
                Exit For
            End If
        Next i
        InstructionExpression = Nothing
    End Sub

    ''' <summary>
    ''' Maps a localized type label from the settings onto COL_TYPE. A label that matches nothing
    ''' returns the default 0, which is not a COL_TYPE member, so the callers' Select Case takes
    ''' Case Else.
    ''' </summary>
    Public Function GetColumnType(ByVal colTypeStr As String) As COL_TYPE
        Select Case colTypeStr
            Case My.Settings("COL_TYPE_CHAR_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_CHAR
                Return GetColumnType

            Case My.Settings("COL_TYPE_DECIMAL_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_DECIMAL
                Return GetColumnType

            Case My.Settings("COL_TYPE_INT_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_INTEGER
                Return GetColumnType

            Case My.Settings("COL_TYPE_SMALLINT_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_SMALLINT
                Return GetColumnType

            Case My.Settings("COL_TYPE_DATE_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_DATE
                Return GetColumnType

            Case My.Settings("COL_TYPE_LOGICAL_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_LOGICAL
                Return GetColumnType

            Case My.Settings("COL_TYPE_GRAPHIC_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_GRAPHIC
                Return GetColumnType

            Case My.Settings("COL_TYPE_FLOAT_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_FLOAT
                Return GetColumnType

            Case My.Settings("COL_TYPE_TIME_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_TIME
                Return GetColumnType

            Case My.Settings("COL_TYPE_DATETIME_" & My.Application.UIL).ToString
                GetColumnType = COL_TYPE.COL_TYPE_DATETIME
                Return GetColumnType
        End Select
    End Function

    ''' <summary>
    ''' Maps the same localized labels onto MapBasic type keywords in the same order. An unknown
    ''' label becomes "CHAR".
    ''' </summary>
    Public Function GetColumnTypeStr(ByVal colTypeStr As String) As String
        Select Case colTypeStr
            Case My.Settings("COL_TYPE_CHAR_" & My.Application.UIL).ToString
                Return "CHAR"
            Case My.Settings("COL_TYPE_DECIMAL_" & My.Application.UIL).ToString
                Return "DECIMAL"
            Case My.Settings("COL_TYPE_INT_" & My.Application.UIL).ToString
                Return "INTEGER"
            Case My.Settings("COL_TYPE_SMALLINT_" & My.Application.UIL).ToString
                Return "SMALLINT"
            Case My.Settings("COL_TYPE_DATE_" & My.Application.UIL).ToString
                Return "DATE"
            Case My.Settings("COL_TYPE_LOGICAL_" & My.Application.UIL).ToString
                Return "LOGICAL"
            Case My.Settings("COL_TYPE_GRAPHIC_" & My.Application.UIL).ToString
                Return "GRAPHIC"
            Case My.Settings("COL_TYPE_FLOAT_" & My.Application.UIL).ToString
                Return "FLOAT"
            Case My.Settings("COL_TYPE_TIME_" & My.Application.UIL).ToString
                Return "TIME"
            Case My.Settings("COL_TYPE_DATETIME_" & My.Application.UIL).ToString
                Return "DATETIME"
            Case Else
                Return "CHAR"
        End Select
    End Function

    ''' <summary>
    ''' Clamps a width entered in the grid: CHAR to 1..255 and DECIMAL to 1..20, with blank or
    ''' non-numeric text giving the maximum. Any other type returns 0.
    ''' </summary>
    Public Function GetColumnSize(ByVal FieldStr As String, ByVal colType As COL_TYPE) As Short
        Select Case colType
            Case COL_TYPE.COL_TYPE_CHAR
                If (FieldStr.ToString.Trim = "" Or Not IsNumeric(FieldStr.ToString.Trim) Or FieldStr = vbNullString) Then
                    GetColumnSize = 255
                Else
                    ' For CHAR, "300" and "0" both give 255, while "40" stays 40. "12.7" passes
                    ' IsNumeric and is rounded to 13. Text beyond the Short range raises an
                    ' overflow from CShort, which nothing here catches.
                    If CShort(FieldStr) > 255 Or CShort(FieldStr) <= 0 Then
                        GetColumnSize = 255
                    Else
                        GetColumnSize = FieldStr
                    End If
                End If
            Case COL_TYPE.COL_TYPE_DECIMAL
                If (FieldStr.ToString.Trim = "" Or Not IsNumeric(FieldStr.ToString.Trim) Or FieldStr = vbNullString) Then
                    GetColumnSize = 20
                Else
                    ' For DECIMAL the ceiling is 20, so "25" gives 20 and "8" gives 8.
                    If CShort(FieldStr) > 20 Or CShort(FieldStr) <= 0 Then
                        GetColumnSize = 20
                    Else
                        GetColumnSize = FieldStr
                    End If
                End If
        End Select
    End Function

    Public Sub DrawThisObject(ByVal sTableName As String, ByVal RowID As Integer, ByVal DrawTo As System.Windows.Forms.PictureBox)
        Dim objType As OBJ_INFO_TYPES
        ' Selects the one row with this RowID into DRAW_SEL, fetches it, and reads its object's
        ' type code through ObjectInfo with OBJ_INFO_TYPE.
        MI.Do("SELECT * FROM " & sTableName & " WHERE RowID=" & RowID & " INTO DRAW_SEL")
        MI.Do("Fetch First From DRAW_SEL")
        objType = CType(MI.Eval("ObjectInfo(DRAW_SEL.obj," & OBJ_INFO_TYPE & ")"), Short)

        Select Case objType
            Case OBJ_INFO_TYPES.OBJ_TYPE_ARC
                'ARC TYPE
        End Select
    End Sub
End Class
