' Stand-in for MapInfo Professional, the desktop GIS that parts 003, 004 and 005 drive through
' CreateObject("MapInfo.Application"). It is not MapInfo: it keeps a small model of the tables,
' map windows and queries it was told about, read from the .TAB and .DAT files it is pointed at,
' and answers Do and Eval from that model. Every call is appended to the log file named by the
' environment variable MAPINFO_STANDIN_LOG (default: mapinfo-standin.log in the temp folder).

<ProgId("MapInfo.Application"), ComVisible(True), Guid("3D7B2F53-1A2C-4E4B-9E64-5A0B1F0C6D21")>
Public Class MapInfoApplication
    Private Shared ReadOnly Enc As Encoding = Encoding.GetEncoding(1251)
    Private Const DefaultCoordSys As String = "CoordSys Earth Projection 1, 104"
    Private ReadOnly Tables As New Dictionary(Of String, MITable)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Queries As New Dictionary(Of String, MIQuery)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Windows As New List(Of MIWindow)
    Private ReadOnly Variables As New Dictionary(Of String, MIObject)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly KeptLines As New List(Of String)
    Private LastSelectCount As Integer
    Private NextWindowID As Integer = 1
    Private CoordSys As String = DefaultCoordSys
    Private bVisible As Boolean

    Public Property Visible As Boolean
        Get
            Log("Visible -> " & bVisible)
            Return bVisible
        End Get
        Set(ByVal value As Boolean)
            ' The flag is only stored and logged; no window appears, as it would when MapInfo is
            ' made visible.
            bVisible = value
            Log("Visible = " & value)
        End Set
    End Property

    ''' <summary>
    ''' Only logged: no menu command runs, unlike MapInfo, which carries out the command with that
    ''' number.
    ''' </summary>
    Public Sub RunMenuCommand(ByVal id As Integer)
        Log("RunMenuCommand(" & id & ")")
    End Sub

    Public Sub [Do](ByVal statement As String)
        Log("Do: " & statement)
        Try
            Execute(statement.Trim, Nothing)
        Catch ex As Exception
            Log("Do: " & statement & " -> error: " & ex.Message)
            Throw Fail(ex.Message)
        End Try
    End Sub

    Public Function Eval(ByVal expression As String) As String
        Try
            Dim result As String = Evaluate(expression.Trim)
            Log("Eval: " & expression & " -> " & result)
            Return result
        Catch ex As Exception
            Log("Eval: " & expression & " -> error: " & ex.Message)
            Throw Fail(ex.Message)
        End Try
    End Function

#Region "Statements"
    Private Sub Execute(ByVal s As String, ByVal workspaceDir As String)
        Dim m As Match
        m = Match(s, "^Run Application ""(.+)""$")
        If m.Success Then RunWorkspace(PathOf(m.Groups(1).Value, Nothing)) : Return
        m = Match(s, "^Open Table ""(.+)"" As (\w+)")
        If m.Success Then OpenTable(PathOf(m.Groups(1).Value, workspaceDir), m.Groups(2).Value) : Return
        m = Match(s, "^Map From (.+)$")
        If m.Success Then MapFrom(m.Groups(1).Value) : Return
        m = Match(s, "^Close All")
        If m.Success Then Tables.Clear() : Queries.Clear() : Windows.Clear() : KeptLines.Clear() : Return
        m = Match(s, "^Close Table (\w+)$")
        If m.Success Then CloseTable(m.Groups(1).Value) : Return
        m = Match(s, "^Save Workspace As ""(.+)""$")
        If m.Success Then SaveWorkspace(PathOf(m.Groups(1).Value, Nothing)) : Return
        m = Match(s, "^Commit Table (\w+)(?: As ""(.+?)"")?")
        If m.Success Then CommitTable(TableOf(m.Groups(1).Value), m.Groups(2).Value) : Return
        m = Match(s, "^Create Table ""(\w+)"" \((.+)\) file ""(.+?)""")
        If m.Success Then CreateTable(m.Groups(1).Value, m.Groups(2).Value, PathOf(m.Groups(3).Value, Nothing)) : Return
        m = Match(s, "^Create Map For (\w+)\s+(CoordSys .+)$")
        ' Only the projection is remembered for ChooseProjection$; the table's type and objects
        ' stay as they were, whereas MapInfo makes the table mappable.
        If m.Success Then TableOf(m.Groups(1).Value) : CoordSys = m.Groups(2).Value : Return
        m = Match(s, "^INSERT INTO (\w+) VALUES\s*\((.*)\)$")
        If m.Success Then InsertRow(TableOf(m.Groups(1).Value), SplitArgs(m.Groups(2).Value)) : Return
        m = Match(s, "^Update (\w+) Set obj\s*=\s*(.+?) Where RowID\s*=\s*(\d+)$")
        If m.Success Then SetObject(m.Groups(1).Value, CInt(m.Groups(3).Value), m.Groups(2).Value) : Return
        m = Match(s, "^DELETE FROM (\w+)$")
        If m.Success Then TableOf(m.Groups(1).Value).Rows.Clear() : TableOf(m.Groups(1).Value).Changed = True : Return
        m = Match(s, "^Dim (\w+) as Object$")
        If m.Success Then Variables(m.Groups(1).Value) = Nothing : Return
        m = Match(s, "^(\w+)\s*=\s*(\w+)\.obj$")
        If m.Success Then Variables(m.Groups(1).Value) = CurrentRow(m.Groups(2).Value).Obj.Copy : Return
        m = Match(s, "^Alter Object (\w+) Geography ([12]),\s*(\S+)$")
        If m.Success Then MoveObject(Variables(m.Groups(1).Value), CInt(m.Groups(2).Value), Num(m.Groups(3).Value)) : Return
        m = Match(s, "^SELECT \* FROM (\w+)(?: WHERE (.+?))? INTO (\w+)(?: WHERE (.+))?$")
        If m.Success Then SelectRows(m.Groups(1).Value, m.Groups(2).Value & m.Groups(4).Value, m.Groups(3).Value) : Return
        m = Match(s, "^Fetch (First|Next) From (\w+)$")
        If m.Success Then Fetch(m.Groups(2).Value, m.Groups(1).Value) : Return
        m = Match(s, "^Alter Table (\w+) \((\w+) (.+)\)$")
        If m.Success Then AlterTable(TableOf(m.Groups(1).Value), m.Groups(2).Value, m.Groups(3).Value) : Return
        m = Match(s, "^(Create Index On|Drop Index) (\w+) \((\w+)\)$")
        If m.Success Then SetIndex(TableOf(m.Groups(2).Value), m.Groups(3).Value, m.Groups(1).Value.StartsWith("Create", StringComparison.OrdinalIgnoreCase)) : Return
        m = Match(s, "^Set Map Window (\S+) (Layer .+)$")
        If m.Success Then KeepLayerSetting(m.Groups(1).Value, m.Groups(2).Value) : Return
        m = Match(s, "^Set Window FrontWindow\(\) Title ""(.*)""$")
        If m.Success Then FrontWindow().Title = m.Groups(1).Value : Return
        ' Anything else (Set Map Window ... Zoom, Set Map Display Position, Set map layer ... Label,
        ' Alter ButtonPad, Set Application Window, Set Next Document Parent) is only logged.
        If workspaceDir IsNot Nothing AndAlso Not s.StartsWith("!") AndAlso s <> "" Then KeptLines.Add(s)
    End Sub

    Private Sub RunWorkspace(ByVal sFile As String)
        Dim sDir As String = Path.GetDirectoryName(Path.GetFullPath(sFile))
        For Each sLine As String In File.ReadAllLines(sFile, Enc)
            Execute(sLine.Trim, sDir)
        Next
    End Sub

    Private Sub OpenTable(ByVal sPath As String, ByVal sAlias As String)
        If Path.GetExtension(sPath) = "" Then sPath &= ".tab"
        Tables(sAlias) = MITable.Read(sAlias, MITable.OnDisk(sPath))
    End Sub

    Private Sub MapFrom(ByVal sLayers As String)
        Dim win As New MIWindow With {.ID = NextWindowID}
        NextWindowID += 1
        For Each sItem As String In sLayers.Split(","c)
            Dim sAlias As String = sItem.Trim.Split(" "c)(0)
            ' An alias that is not open is skipped without error, so a window may be made with
            ' fewer layers, or none, where MapInfo fails the statement.
            If Tables.ContainsKey(sAlias) Then win.Layers.Add(Tables(sAlias).Alias)
        Next
        Windows.Add(win)
    End Sub

    Private Sub CloseTable(ByVal sAlias As String)
        If Queries.Remove(sAlias) Then Return
        TableOf(sAlias)
        Tables.Remove(sAlias)
        For Each win As MIWindow In Windows
            win.Layers.RemoveAll(Function(l) String.Equals(l, sAlias, StringComparison.OrdinalIgnoreCase))
        Next
        Windows.RemoveAll(Function(w) w.Layers.Count = 0)
    End Sub

    Private Sub SaveWorkspace(ByVal sFile As String)
        Dim lines As New List(Of String) From {"!Workspace", "!Version 600", "!Charset WindowsCyrillic"}
        For Each t As MITable In Tables.Values
            lines.Add("Open Table """ & Path.GetFullPath(t.TabPath) & """ As " & t.Alias & " Interactive")
        Next
        For Each win As MIWindow In Windows
            lines.Add("Map From " & String.Join(", ", win.Layers))
            If win.Title IsNot Nothing Then lines.Add("Set Window FrontWindow() Title """ & win.Title & """")
            For Each sSetting As String In win.LayerSettings
                lines.Add("Set Map Window FrontWindow() " & sSetting)
            Next
        Next
        lines.AddRange(KeptLines)
        File.WriteAllLines(sFile, lines, Enc)
    End Sub

    Private Sub CommitTable(ByVal t As MITable, ByVal sTarget As String)
        If sTarget = "" Then
            sTarget = t.TabPath
        Else
            sTarget = PathOf(sTarget, Nothing)
        End If
        If t.Changed Then
            t.Write(sTarget)
            If Path.GetFullPath(sTarget) = Path.GetFullPath(t.TabPath) Then t.Changed = False
        ElseIf Path.GetFullPath(sTarget) <> Path.GetFullPath(t.TabPath) Then
            ' A table as it was opened is copied with every file of its name: .DAT, .MAP, .ID, ...
            Dim sBase As String = Path.GetFileNameWithoutExtension(t.TabPath)
            For Each sFile As String In Directory.GetFiles(Path.GetDirectoryName(Path.GetFullPath(t.TabPath)))
                If String.Equals(Path.GetFileNameWithoutExtension(sFile), sBase, StringComparison.OrdinalIgnoreCase) Then
                    File.Copy(sFile, Path.ChangeExtension(sTarget, Path.GetExtension(sFile)), True)
                End If
            Next
        End If
    End Sub

    Private Sub CreateTable(ByVal sAlias As String, ByVal sColumns As String, ByVal sPath As String)
        Dim t As New MITable With {.Alias = sAlias, .TabPath = sPath, .Type = 1, .Changed = True}
        For Each sCol As String In SplitArgs(sColumns)
            Dim parts() As String = sCol.Split(New Char() {" "c}, 2)
            t.Columns.Add(MIColumn.Parse(parts(0), parts(1)))
        Next
        Tables(sAlias) = t
    End Sub

    Private Sub InsertRow(ByVal t As MITable, ByVal values As List(Of String))
        Dim row As New MIRow
        For i As Integer = 0 To t.Columns.Count - 1
            row.Values.Add(If(i < values.Count, Unquote(values(i)), ""))
        Next
        t.Rows.Add(row)
        t.Changed = True
    End Sub

    Private Sub SetObject(ByVal sName As String, ByVal nRowID As Integer, ByVal sValue As String)
        Dim obj As MIObject
        Dim m As Match = Match(sValue, "^CreatePoint\((\S+?),\s*(\S+?)\)$")
        If m.Success Then
            obj = New MIObject With {.Type = "Point", .X = Num(m.Groups(1).Value), .Y = Num(m.Groups(2).Value)}
        Else
            obj = Variables(sValue).Copy
        End If
        Dim target As MITable
        If Queries.ContainsKey(sName) Then
            target = Queries(sName).Table
            target.Rows(Queries(sName).RowIndexes(nRowID - 1)).Obj = obj
        Else
            target = TableOf(sName)
            target.Rows(nRowID - 1).Obj = obj
        End If
        target.Changed = True
    End Sub

    Private Sub MoveObject(ByVal obj As MIObject, ByVal nPoint As Integer, ByVal value As Double)
        If nPoint = 1 Then obj.X = value Else obj.Y = value
    End Sub

    Private Sub SelectRows(ByVal sFrom As String, ByVal sWhere As String, ByVal sInto As String)
        Dim t As MITable = TableOf(sFrom)
        Dim q As New MIQuery With {.Table = t}
        Dim m As Match = Match(sWhere, "^(\w+)\s*=\s*(.+)$")
        For i As Integer = 0 To t.Rows.Count - 1
            Dim bTake As Boolean
            If sWhere = "" Then
                bTake = True
            ElseIf String.Equals(sWhere, "Object", StringComparison.OrdinalIgnoreCase) Then
                bTake = t.Rows(i).Obj IsNot Nothing
            ElseIf m.Success AndAlso String.Equals(m.Groups(1).Value, "RowID", StringComparison.OrdinalIgnoreCase) Then
                bTake = (i + 1 = CInt(m.Groups(2).Value))
            ElseIf m.Success Then
                bTake = (t.Rows(i).Values(t.ColumnIndex(m.Groups(1).Value)) = Unquote(m.Groups(2).Value.Trim))
            Else
                ' Only an empty condition, "Object", "RowID = n" or "column = value" (exact text
                ' match after unquoting) are understood; any other condition that MapInfo's SQL
                ' would accept throws here.
                Throw Fail("Unknown condition: " & sWhere)
            End If
            If bTake Then q.RowIndexes.Add(i)
        Next
        Queries(sInto) = q
        LastSelectCount = q.RowIndexes.Count
    End Sub

    Private Sub Fetch(ByVal sName As String, ByVal sWhich As String)
        Dim q As MIQuery = QueryOf(sName)
        q.Cursor = If(String.Equals(sWhich, "First", StringComparison.OrdinalIgnoreCase), 0, q.Cursor + 1)
    End Sub

    Private Sub AlterTable(ByVal t As MITable, ByVal sAction As String, ByVal sArgs As String)
        Dim parts() As String = sArgs.Split(New Char() {" "c}, 2)
        Select Case sAction.ToLower
            Case "add"
                t.Columns.Add(MIColumn.Parse(parts(0), parts(1)))
                For Each row As MIRow In t.Rows
                    row.Values.Add("")
                Next
            Case "drop"
                Dim i As Integer = t.ColumnIndex(parts(0))
                t.Columns.RemoveAt(i)
                For Each row As MIRow In t.Rows
                    row.Values.RemoveAt(i)
                Next
            Case "rename"
                t.Columns(t.ColumnIndex(parts(0))).Name = parts(1).Trim
            Case "modify"
                Dim i As Integer = t.ColumnIndex(parts(0))
                Dim col As MIColumn = MIColumn.Parse(parts(0), parts(1))
                col.Indexed = t.Columns(i).Indexed
                t.Columns(i) = col
            Case "order"
                Dim order As New List(Of Integer)
                For Each sName As String In sArgs.Split(","c)
                    order.Add(t.ColumnIndex(sName.Trim))
                Next
                For i As Integer = 0 To t.Columns.Count - 1
                    If Not order.Contains(i) Then order.Add(i)
                Next
                t.Columns = order.ConvertAll(Function(i) t.Columns(i))
                For Each row As MIRow In t.Rows
                    Dim old As List(Of String) = row.Values
                    row.Values = order.ConvertAll(Function(i) old(i))
                Next
            Case Else
                Throw Fail("Unknown Alter Table clause: " & sAction)
        End Select
        t.Changed = True
    End Sub

    Private Sub SetIndex(ByVal t As MITable, ByVal sColumn As String, ByVal bIndexed As Boolean)
        t.Columns(t.ColumnIndex(sColumn)).Indexed = bIndexed
        t.Changed = True
    End Sub

    Private Sub KeepLayerSetting(ByVal sWindow As String, ByVal sSetting As String)
        Dim win As MIWindow = If(sWindow.StartsWith("FrontWindow", StringComparison.OrdinalIgnoreCase), FrontWindow(), WindowOf(CInt(sWindow)))
        win.LayerSettings.Add(sSetting)
    End Sub
#End Region

#Region "Expressions"
    Private Function Evaluate(ByVal s As String) As String
        If s.StartsWith("(") AndAlso s.EndsWith(")") AndAlso MatchingParen(s, 0) = s.Length - 1 Then Return Evaluate(s.Substring(1, s.Length - 2).Trim)
        If s.StartsWith("""") AndAlso s.EndsWith("""") Then Return Unquote(s)
        Dim d As Double
        If Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return s
        ' A bare name (a table, a column such as ID) stands for itself.
        If Regex.IsMatch(s, "^\w+$") Then Return s
        Dim m As Match = Match(s, "^(\w+)\.(RowID|obj|COL\((\d+)\))$")
        If m.Success Then
            Dim q As MIQuery = QueryOf(m.Groups(1).Value)
            If q.Cursor >= q.RowIndexes.Count Then Throw Fail("No current row in " & m.Groups(1).Value)
            Dim row As MIRow = q.Table.Rows(q.RowIndexes(q.Cursor))
            If m.Groups(3).Success Then Return row.Values(CInt(m.Groups(3).Value) - 1)
            If m.Groups(2).Value.ToLower = "rowid" Then Return CStr(q.RowIndexes(q.Cursor) + 1)
            Return If(row.Obj Is Nothing, "", row.Obj.Type)
        End If
        m = Match(s, "^(\w+\$?)\s*\((.*)\)$")
        If Not m.Success Then Throw Fail("Unknown expression: " & s)
        Dim args As List(Of String) = SplitArgs(m.Groups(2).Value).ConvertAll(Function(a) Evaluate(a))
        Select Case m.Groups(1).Value.ToLower
            Case "tableinfo"
                Dim t As MITable = TableOf(args(0))
                Select Case CInt(args(1))
                    Case 3 : Return CStr(t.Type)
                    Case 4 : Return CStr(t.Columns.Count)
                    Case 8 : Return CStr(t.Rows.Count)
                End Select
            Case "columninfo"
                Dim t As MITable = TableOf(args(0))
                Dim col As MIColumn = t.Columns(CInt(args(1).Substring(3)) - 1)
                Select Case CInt(args(2))
                    Case 1 : Return col.Name
                    Case 3 : Return CStr(col.Type)
                    Case 4 : Return CStr(col.Width)
                    Case 6 : Return If(col.Indexed, "T", "F")
                End Select
            Case "selectioninfo"
                If CInt(args(0)) = 3 Then Return CStr(LastSelectCount)
            Case "objectinfo"
                If CInt(args(1)) = 1 Then Return CStr(Array.IndexOf(MIObject.TypeNames, args(0)) + 1)
                If CInt(args(1)) = 2 Then Return ""
            Case "styleattr"
                ' Always an empty text, unlike MapInfo's StyleAttr, which reports the attribute of
                ' the given style.
                Return ""
            Case "numwindows"
                Return CStr(Windows.Count)
            Case "windowid"
                Return CStr(Windows(CInt(args(0)) - 1).ID)
            Case "frontwindow"
                Return CStr(FrontWindow().ID)
            Case "windowinfo"
                Dim win As MIWindow = WindowOf(CInt(args(0)))
                Select Case CInt(args(1))
                    Case 1 : Return win.Name
                    Case 3 : Return "1"
                End Select
            Case "mapperinfo"
                If CInt(args(1)) = 9 Then Return CStr(WindowOf(CInt(args(0))).Layers.Count)
            Case "layerinfo"
                Dim sAlias As String = WindowOf(CInt(args(0))).Layers(CInt(args(1)) - 1)
                Select Case CInt(args(2))
                    Case 1 : Return sAlias
                    Case 8 : Return TableOf(sAlias).TabPath
                End Select
            Case "systeminfo"
                Select Case CInt(args(0))
                    Case 3 : Return "950"
                    Case 9 : Return CStr(Me.GetHashCode)
                End Select
            Case "pathtotablename$"
                Return Regex.Replace(Path.GetFileNameWithoutExtension(PathOf(args(0), Nothing)), "[^\w]", "_")
            Case "locatefile$"
                If CInt(args(0)) = 3 Then Return Path.Combine(Path.GetDirectoryName(GetType(MapInfoApplication).Assembly.Location), "MAPINFOW.PEN")
            Case "chooseprojection$"
                ' No dialog is shown: the answer is the CoordSys from the last Create Map For, or
                ' the default, where MapInfo lets the user choose a projection.
                Return CoordSys
        End Select
        ' Reached also when a known function is asked for an attribute code not handled above,
        ' where MapInfo would return that attribute's value.
        Throw Fail("Unknown expression: " & s)
    End Function
#End Region

#Region "Helpers"
    ''' <summary>MapInfo's errors reach a COM client as DISP_E_EXCEPTION.</summary>
    Friend Shared Function Fail(ByVal sMessage As String) As COMException
        Return New COMException(sMessage, &H80020009)
    End Function

    Private Shared Function Match(ByVal s As String, ByVal pattern As String) As Match
        Return Regex.Match(s, pattern, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>A path as the host gives it (Windows separators), made usable on this machine.</summary>
    Private Shared Function PathOf(ByVal sPath As String, ByVal sRelativeTo As String) As String
        sPath = sPath.Replace("\"c, Path.DirectorySeparatorChar)
        If sRelativeTo IsNot Nothing AndAlso Not Path.IsPathRooted(sPath) Then sPath = Path.Combine(sRelativeTo, sPath)
        Return sPath
    End Function

    Friend Shared Function Num(ByVal s As String) As Double
        Return Double.Parse(s, Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Unquote(ByVal s As String) As String
        If s.Length >= 2 AndAlso s.StartsWith("""") AndAlso s.EndsWith("""") Then Return s.Substring(1, s.Length - 2).Replace("""""", """")
        Return s
    End Function

    Private Shared Function MatchingParen(ByVal s As String, ByVal iOpen As Integer) As Integer
        Dim depth As Integer
        Dim bQuoted As Boolean
        For i As Integer = iOpen To s.Length - 1
            If s(i) = """"c Then bQuoted = Not bQuoted
            If Not bQuoted AndAlso s(i) = "("c Then depth += 1
            If Not bQuoted AndAlso s(i) = ")"c Then depth -= 1
            If depth = 0 Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Splits a list at the commas that stand outside quotes and brackets.</summary>
    Private Shared Function SplitArgs(ByVal s As String) As List(Of String)
        Dim args As New List(Of String)
        Dim depth, iStart As Integer
        Dim bQuoted As Boolean
        For i As Integer = 0 To s.Length - 1
            If s(i) = """"c Then bQuoted = Not bQuoted
            If bQuoted Then Continue For
            If s(i) = "("c Then depth += 1
            If s(i) = ")"c Then depth -= 1
            If s(i) = ","c AndAlso depth = 0 Then args.Add(s.Substring(iStart, i - iStart).Trim) : iStart = i + 1
        Next
        If s.Trim <> "" Then args.Add(s.Substring(iStart).Trim)
        Return args
    End Function

    Private Function TableOf(ByVal sName As String) As MITable
        sName = Unquote(sName.Trim)
        If Tables.ContainsKey(sName) Then Return Tables(sName)
        If Queries.ContainsKey(sName) Then Return Queries(sName).Table
        Throw Fail("Table " & sName & " is not open")
    End Function

    Private Function QueryOf(ByVal sName As String) As MIQuery
        If Queries.ContainsKey(sName) Then Return Queries(sName)
        Throw Fail("Query " & sName & " does not exist")
    End Function

    Private Function CurrentRow(ByVal sQuery As String) As MIRow
        Dim q As MIQuery = QueryOf(sQuery)
        Return q.Table.Rows(q.RowIndexes(q.Cursor))
    End Function

    Private Function WindowOf(ByVal nID As Integer) As MIWindow
        Dim win As MIWindow = Windows.Find(Function(w) w.ID = nID)
        If win Is Nothing Then Throw Fail("No window " & nID)
        Return win
    End Function

    Private Function FrontWindow() As MIWindow
        If Windows.Count = 0 Then Throw Fail("No window")
        ' The front window is always the most recently made map window still open; nothing here
        ' brings another window forward as activating one in MapInfo would.
        Return Windows(Windows.Count - 1)
    End Function

    Private Shared Sub Log(ByVal sLine As String)
        Dim sFile As String = Environment.GetEnvironmentVariable("MAPINFO_STANDIN_LOG")
        If String.IsNullOrEmpty(sFile) Then sFile = Path.Combine(Path.GetTempPath(), "mapinfo-standin.log")
        File.AppendAllText(sFile, sLine & Environment.NewLine)
    End Sub
#End Region
End Class

Friend Class MIWindow
    Public ID As Integer
    Public Title As String
    Public Layers As New List(Of String)
    Public LayerSettings As New List(Of String)

    Public ReadOnly Property Name As String
        Get
            Return If(Title, String.Join(",", Layers) & " Map")
        End Get
    End Property
End Class

Friend Class MIQuery
    Public Table As MITable
    Public RowIndexes As New List(Of Integer)
    Public Cursor As Integer
End Class

Friend Class MIObject
    Public Shared ReadOnly TypeNames() As String = {"Arc", "Ellipse", "Line", "Polyline", "Point", "Frame", "Region", "Rectangle", "Rounded Rectangle", "Text", "Multipoint", "Collection"}
    Public Type As String
    Public X, Y As Double

    Public Function Copy() As MIObject
        Return DirectCast(MemberwiseClone(), MIObject)
    End Function
End Class

Friend Class MIRow
    Public Values As New List(Of String)
    Public Obj As MIObject
End Class

Friend Class MIColumn
    Private Shared ReadOnly TypeCodes As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {
        {"Char", 1}, {"Decimal", 2}, {"Integer", 3}, {"SmallInt", 4}, {"Date", 5}, {"Logical", 6},
        {"Graphic", 7}, {"Float", 8}, {"Time", 37}, {"DateTime", 38}}
    Public Name As String
    Public Type As Integer
    Public Width As Integer
    Public Decimals As Integer
    Public Indexed As Boolean

    ''' <summary>A column from its name and a type such as "Char (10)", "Decimal(12,2) Index 1" or "Float".</summary>
    Public Shared Function Parse(ByVal sName As String, ByVal sType As String) As MIColumn
        Dim m As Match = Regex.Match(sType.Trim, "^(\w+)\s*(?:\(\s*(\d+)\s*(?:,\s*(\d+)\s*)?\))?\s*(Index\s+\d+)?", RegexOptions.IgnoreCase)
        If Not TypeCodes.ContainsKey(m.Groups(1).Value) Then Throw MapInfoApplication.Fail("Unknown column type: " & sType)
        Dim col As New MIColumn With {.Name = sName.Trim, .Type = TypeCodes(m.Groups(1).Value), .Indexed = m.Groups(4).Success}
        If m.Groups(2).Success Then col.Width = CInt(m.Groups(2).Value)
        If m.Groups(3).Success Then col.Decimals = CInt(m.Groups(3).Value)
        Return col
    End Function

    ''' <summary>The type as the .TAB file writes it.</summary>
    Public Function TypeText() As String
        Dim sType As String = TypeCodes.First(Function(p) p.Value = Type).Key
        If Type = 1 Then Return sType & " (" & Width & ")"
        If Type = 2 Then Return sType & " (" & Width & "," & Decimals & ")"
        Return sType
    End Function

    ''' <summary>The dBase field type and width this column takes in the .DAT file.</summary>
    Public Function DatField() As KeyValuePair(Of Char, Integer)
        Select Case Type
            Case 1 : Return New KeyValuePair(Of Char, Integer)("C"c, Width)
            Case 2 : Return New KeyValuePair(Of Char, Integer)("N"c, Width)
            Case 3 : Return New KeyValuePair(Of Char, Integer)("N"c, 11)
            Case 4 : Return New KeyValuePair(Of Char, Integer)("N"c, 6)
            Case 5 : Return New KeyValuePair(Of Char, Integer)("D"c, 8)
            Case 6 : Return New KeyValuePair(Of Char, Integer)("L"c, 1)
            Case 8 : Return New KeyValuePair(Of Char, Integer)("F"c, 20)
            Case Else : Return New KeyValuePair(Of Char, Integer)("C"c, 20)
        End Select
    End Function
End Class

Friend Class MITable
    Private Shared ReadOnly Enc As Encoding = Encoding.GetEncoding(1251)
    Public [Alias] As String
    Public TabPath As String
    Public Type As Integer
    Public Columns As New List(Of MIColumn)
    Public Rows As New List(Of MIRow)
    ''' <summary>Created or changed in this session: a commit writes it from the model.</summary>
    Public Changed As Boolean

    ''' <summary>The file as it is named on disk: MapInfo matches file names without regard to case.</summary>
    Public Shared Function OnDisk(ByVal sPath As String) As String
        If File.Exists(sPath) OrElse Not Directory.Exists(Path.GetDirectoryName(sPath)) Then Return sPath
        Return If(Directory.GetFiles(Path.GetDirectoryName(sPath)).FirstOrDefault(Function(f) String.Equals(Path.GetFileName(f), Path.GetFileName(sPath), StringComparison.OrdinalIgnoreCase)), sPath)
    End Function

    Public Function ColumnIndex(ByVal sName As String) As Integer
        Dim i As Integer = Columns.FindIndex(Function(c) String.Equals(c.Name, sName.Trim, StringComparison.OrdinalIgnoreCase))
        If i < 0 Then Throw MapInfoApplication.Fail("No column " & sName & " in " & [Alias])
        Return i
    End Function

    ''' <summary>Reads the .TAB header (type and Fields), the .DAT rows and the .MAP objects.</summary>
    Public Shared Function Read(ByVal sAlias As String, ByVal sTabPath As String) As MITable
        Dim t As New MITable With {.Alias = sAlias, .TabPath = sTabPath, .Type = 1}
        Dim lines() As String = File.ReadAllLines(sTabPath, Enc)
        Dim nFields As Integer = -1
        For Each sLine As String In lines
            If Regex.IsMatch(sLine, "^\s*Type\s+""RASTER""", RegexOptions.IgnoreCase) Then t.Type = 4
            Dim m As Match = Regex.Match(sLine, "^\s*Fields\s+(\d+)", RegexOptions.IgnoreCase)
            If m.Success Then
                nFields = CInt(m.Groups(1).Value)
            ElseIf nFields > 0 Then
                m = Regex.Match(sLine.Trim, "^(\w+)\s+(.+?)\s*;")
                If m.Success Then t.Columns.Add(MIColumn.Parse(m.Groups(1).Value, m.Groups(2).Value)) : nFields -= 1
            End If
        Next
        Dim sDat As String = OnDisk(Path.ChangeExtension(sTabPath, ".dat"))
        If t.Type = 1 AndAlso File.Exists(sDat) Then t.ReadDat(sDat)
        Dim sMap As String = OnDisk(Path.ChangeExtension(sTabPath, ".map"))
        If File.Exists(sMap) Then
            Dim objects() As String = File.ReadAllLines(sMap, Enc)
            For i As Integer = 0 To t.Rows.Count - 1
                ' The stand-in writes one object a line ("Point x y"); any other .MAP counts as
                ' one region a row.
                Dim parts() As String = If(i < objects.Length, objects(i).Split(" "c), New String() {})
                If parts.Length = 3 AndAlso parts(0) = "Point" Then
                    t.Rows(i).Obj = New MIObject With {.Type = "Point", .X = MapInfoApplication.Num(parts(1)), .Y = MapInfoApplication.Num(parts(2))}
                ElseIf Not (parts.Length = 1 AndAlso parts(0) = "") Then
                    t.Rows(i).Obj = New MIObject With {.Type = "Region"}
                End If
            Next
        End If
        Return t
    End Function

    Private Sub ReadDat(ByVal sDat As String)
        Dim data() As Byte = File.ReadAllBytes(sDat)
        Dim nRows As Integer = BitConverter.ToInt32(data, 4)
        Dim nHeader As Integer = BitConverter.ToInt16(data, 8)
        Dim nRecord As Integer = BitConverter.ToInt16(data, 10)
        Dim widths As New List(Of Integer)
        For p As Integer = 32 To nHeader - 2 Step 32
            If data(p) = &HD Then Exit For
            widths.Add(data(p + 16))
        Next
        For r As Integer = 0 To nRows - 1
            Dim row As New MIRow
            Dim p As Integer = nHeader + r * nRecord + 1
            For Each w As Integer In widths
                row.Values.Add(Enc.GetString(data, p, w).Trim)
                p += w
            Next
            Rows.Add(row)
        Next
    End Sub

    ''' <summary>Writes the .TAB header, the .DAT rows and, when rows have objects, the .MAP.</summary>
    Public Sub Write(ByVal sTabPath As String)
        Dim tab As New List(Of String) From {"!table", "!version 300", "!charset WindowsCyrillic", "", "Definition Table", "  Type NATIVE Charset ""WindowsCyrillic""", "  Fields " & Columns.Count}
        Dim nIndex As Integer
        For Each col As MIColumn In Columns
            If col.Indexed Then nIndex += 1
            tab.Add("    " & col.Name & " " & col.TypeText() & If(col.Indexed, " Index " & nIndex, "") & " ;")
        Next
        File.WriteAllLines(sTabPath, tab, Enc)
        Dim nRecord As Integer = 1 + Columns.Sum(Function(c) c.DatField().Value)
        Dim nHeader As Integer = 32 + 32 * Columns.Count + 1
        Using dat As New BinaryWriter(File.Create(OnDisk(Path.ChangeExtension(sTabPath, ".dat"))))
            dat.Write(CByte(3)) : dat.Write(New Byte() {CByte(Now.Year - 1900), CByte(Now.Month), CByte(Now.Day)})
            dat.Write(Rows.Count) : dat.Write(CShort(nHeader)) : dat.Write(CShort(nRecord)) : dat.Write(New Byte(19) {})
            For Each col As MIColumn In Columns
                Dim name(10) As Byte
                Enc.GetBytes(col.Name, 0, Math.Min(col.Name.Length, 10), name, 0)
                dat.Write(name) : dat.Write(col.DatField().Key) : dat.Write(New Byte(3) {})
                dat.Write(CByte(col.DatField().Value)) : dat.Write(CByte(col.Decimals)) : dat.Write(New Byte(13) {})
            Next
            dat.Write(CByte(&HD))
            For Each row As MIRow In Rows
                dat.Write(CByte(32))
                For i As Integer = 0 To Columns.Count - 1
                    Dim w As Integer = Columns(i).DatField().Value
                    Dim sValue As String = If(i < row.Values.Count, row.Values(i), "")
                    dat.Write(Enc.GetBytes(sValue.PadRight(w).Substring(0, w)))
                Next
            Next
            dat.Write(CByte(&H1A))
        End Using
        If Rows.Exists(Function(r) r.Obj IsNot Nothing) Then
            ' Objects are written as text lines such as "Point x y" (an empty line for a row
            ' without one), not in MapInfo's binary .MAP format, so MapInfo itself cannot read
            ' this file; Read above parses these lines back.
            File.WriteAllLines(OnDisk(Path.ChangeExtension(sTabPath, ".map")), Rows.ConvertAll(Function(r) If(r.Obj Is Nothing, "", r.Obj.Type & " " & r.Obj.X.ToString(Globalization.CultureInfo.InvariantCulture) & " " & r.Obj.Y.ToString(Globalization.CultureInfo.InvariantCulture))), Enc)
        End If
    End Sub
End Class
