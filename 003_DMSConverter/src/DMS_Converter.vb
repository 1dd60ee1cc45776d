' Builds MapBasic command strings and sends them to a late-bound MapInfo automation object to keep
' a table of points entered as degrees, minutes and seconds. LabelEffects turns its fields into
' one "Set map layer ... Label" statement. MI_Class needs CreateMI first, then CreateMIWin or
' CreateNewMap, which creates the table and map and stores the table name that CreatePoint and
' Delete_All use. CreatePoint converts each coordinate to decimal degrees, then inserts a new
' point or moves an existing one, and finally zooms the map and commits the table.
Imports System.Text.RegularExpressions
Public Class LabelEffects
    Public LabelVisible As String
    Public LabelPosition As String
    Public LabelOffset As String
    Public LabelOverlap As String
    Public LabelDuplicate As String
    Public LabelFontName As String
    Public LabelFontSize As Integer
    Public LabelFontColor As Long
    ''' <summary>
    ''' Values are distinct powers of two, so adding flags that are each None or their own value
    ''' gives the same style number as a bitwise OR.
    ''' </summary>
    Enum MI_Font_Effect
        None = 0
        Bold = 1
        Italic = 2
        Underline = 4
        Shadow = 32
        Caps = 512
        Expanded = 1024
    End Enum
    Public LabelFontEffect_Bold As MI_Font_Effect
    Public LabelFontEffect_Italic As MI_Font_Effect
    Public LabelFontEffect_Underline As MI_Font_Effect
    Public LabelFontEffect_Shadow As MI_Font_Effect
    Public LabelFontEffect_Caps As MI_Font_Effect
    Public LabelFontEffect_Expanded As MI_Font_Effect
    Public LabelLineStyle As String
    Public Function ApplyLabelStyle(ByVal CurLayer As Short) As String
        Dim CurStyle As Long
        Dim CMD As String
        CMD = "Set map layer " & CurLayer & " Label " & LabelDuplicate
        CMD = CMD + " " + LabelOverlap
        CMD = CMD + " " + LabelVisible
        CMD = CMD + " " + LabelPosition
        CMD = CMD + " " + LabelOffset
        CMD = CMD + " " + LabelLineStyle
        ' Each field holds None or its own flag, so Bold (1) plus Italic (2) gives style 3.
        CurStyle = LabelFontEffect_Bold + LabelFontEffect_Caps + LabelFontEffect_Expanded + LabelFontEffect_Italic + LabelFontEffect_Shadow + LabelFontEffect_Underline
        ' The Font clause order is name, style, size, color, and the name is wrapped in doubled
        ' quotes.
        CMD = CMD & " Font (""" & LabelFontName & """," & CurStyle & "," & LabelFontSize & "," & LabelFontColor & ")"
        Return CMD
    End Function
End Class
Public Class MI_Class
    Private MI As Object
    Private MI_Table_Name As String
    Private MI_WIN_ID As Integer
    Sub CreateMI()
        ' Any failure shows a message box, and End then stops the whole application.
        On Error GoTo EXCEPT
        MI = CreateObject("MapInfo.Application")
        ' The objSel variable declared in the MapInfo session is reused by the replace path of
        ' CreatePoint.
        MI.Do("Dim objSel as Object")
        Exit Sub
EXCEPT:
        MsgBox("Не вдалося запустити MapInfo!", MsgBoxStyle.Critical)
        End
    End Sub
    Sub CreateNewMap(ByVal TableName As String, ByVal FilePath As String, Optional ByVal CoordSys As String = " CoordSys Earth Projection 8, 1001, ""m"", 27, 0, 1, 5500000, 0 Bounds (-2749281.53901, -10002137.4978) (13749281.539, 10002137.4978)")
        ' "[^\D]" matches one digit, so a name starting with a digit gets a leading underscore; an
        ' empty name makes Substring throw.
        If Regex.IsMatch(TableName.Substring(0, 1), "[^\D]") Then TableName = "_" + TableName
        ' The column order here must match the value order built by the INSERT in CreatePoint.
        MI.Do("Create Table """ + TableName + """ (ID Char(10), LAT_DMS_D Float, LAT_DMS_M Float, LAT_DMS_S Float, LON_DMS_D Float,LON_DMS_M Float,LON_DMS_S Float,LAT_DEG Float,LON_DEG Float) file """ + FilePath + ".TAB"" TYPE NATIVE Charset ""WindowsCyrillic""")
        MI.Do("Create Map For " + TableName + " " + CoordSys)
        MI.Do("Map From " + TableName)
        MI_Table_Name = TableName
    End Sub
    Function ChooseProjection() As String
        ChooseProjection = MI.Eval("ChooseProjection$("""", True)")
    End Function
    Sub CreateMIWin(ByVal hWnd As Integer, ByVal PointFileName As String, ByVal PointFilePath As String, Optional ByVal CoordSys As String = " CoordSys Earth Projection 8, 1001, ""m"", 27, 0, 1, 5500000, 0 Bounds (-2749281.53901, -10002137.4978) (13749281.539, 10002137.4978)")
        MI.Do("Set Application Window " & hWnd)
        MI.Do("Set Next Document Parent " & hWnd & " Style 1")
        ' Drops the last four characters, so "a.tab" becomes "a", and CreateNewMap then appends
        ' ".TAB".
        CreateNewMap(PointFileName, PointFilePath.Substring(0, Len(PointFilePath) - 4), CoordSys)
        MI_WIN_ID = hWnd
    End Sub
    Sub RunMCommand(ByVal ID As Short)
        MI.runmenucommand(ID)
    End Sub
    Sub DO_Command(ByVal command As String)
        MI.Do(command)
    End Sub
    Function MI_Eval(ByVal SearchParam As String) As String
        ' Any evaluation error yields an empty string instead of an exception.
        On Error GoTo L0
        Return MI.Eval(SearchParam)
L0:
        Return ""
    End Function
    Sub CreatePoint(ByVal ID As String, ByVal LAT_D As Short, ByVal LAT_M As Short, ByVal LAT_S As Single, ByVal LON_D As Short, ByVal LON_M As Short, ByVal LON_S As Single, Optional ByVal Replace As Boolean = False)
        Dim cmd As String
        Dim TableSize, RowsInTable As Short
        Dim CurLAT, CurLON As Single
        ' For example, 30° 15' 36" becomes 30 + 0.25 + 0.01 = 30.26.
        CurLON = LON_D + (LON_M / 60) + (LON_S / 3600)
        CurLAT = LAT_D + (LAT_M / 60) + (LAT_S / 3600)
        If Not Replace Then
            cmd = "INSERT INTO " + MI_Table_Name + " VALUES(""" + Strings.Replace(ID, """", """""") + """," 'LAT_D,LAT_M,LAT_S,LON_D,LON_M,LON_S,LAT,LON)"
            ' ToString follows the current culture, so a comma decimal separator is replaced by
            ' the dot that MapBasic expects.
            cmd = cmd & LAT_D & "," & LAT_M & "," & LAT_S.ToString.Replace(",", ".") & ","
            cmd = cmd & LON_D & "," & LON_M & "," & LON_S.ToString.Replace(",", ".") & ","
            cmd = cmd + CurLAT.ToString.Replace(",", ".") + "," + CurLON.ToString.Replace(",", ".") + ")"
            MI.Do(cmd)
            ' TableInfo code 8 gives the row count, and the update then targets the row whose
            ' RowID equals that count.
            RowsInTable = MI.eval("TableInfo(""" + MI_Table_Name + """,8)")
            cmd = "Update " + MI_Table_Name + " Set obj=CreatePoint(" + CurLON.ToString.Replace(",", ".") + "," + CurLAT.ToString.Replace(",", ".") + ") Where RowID=" & RowsInTable
            MI.Do(cmd)
        Else
            ' Inner quotes in the ID are doubled so the MapBasic string literal stays intact.
            MI.Do("SELECT * FROM " + MI_Table_Name + " WHERE ID=""" + Strings.Replace(ID, """", """""") + """ INTO Selection")
            TableSize = MI.Eval("SelectionInfo(3)")
            ' With no matching row, the method calls itself in insert mode.
            If TableSize = 0 Then
                CreatePoint(ID, LAT_D, LAT_M, LAT_S, LON_D, LON_M, LON_S, False)
            Else
                ' Only the first matching row is moved; Geography 1 and 2 set its x (longitude)
                ' and y (latitude).
                MI.Do("Fetch First From Selection")
                MI.Do("objSel=Selection.obj")
                cmd = "Alter Object objSel Geography 1, " + CurLON.ToString.Replace(",", ".")
                MI.Do(cmd)
                cmd = "Alter Object objSel Geography 2, " + CurLAT.ToString.Replace(",", ".")
                MI.Do(cmd)
                cmd = "Update Selection Set Obj=objSel Where RowID=1"
                MI.Do(cmd)
            End If
        End If
        ' Runs after both paths, so every call zooms to the whole map and commits.
        MI.Do("Set Map Window FrontWindow() Zoom Entire")
        MI.Do("Set Map Display Position")
        MI.Do("Commit table " + MI_Table_Name)
    End Sub
    Sub Delete_All()
        MI.Do("DELETE FROM " + MI_Table_Name)
        MI.Do("Commit table " + MI_Table_Name)
    End Sub
End Class
