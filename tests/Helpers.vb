''' <summary>
''' Answers the modal windows (message boxes and dialogs) that the code under test opens, so a test
''' runs without a person. Each window's text is kept in Shown; a message box gives its message.
''' </summary>
Public Class ModalAnswers
    Implements IDisposable
    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly Answer As Func(Of Form, DialogResult)
    Private WithEvents Clock As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.New(Function(f) answer)
    End Sub

    Public Sub New(ByVal answer As Func(Of Form, DialogResult))
        Me.Answer = answer
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.Modal AndAlso f.Visible Then
                Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                f.DialogResult = Answer(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub

    ''' <summary>Answers a save or open dialog with sFile, as a person types it and clicks the button.</summary>
    Public Shared Function ChooseFile(ByVal dialog As Form, ByVal sFile As String) As DialogResult
        dialog.Controls.Cast(Of Control).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.Text = "").Text = sFile
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
        Return DialogResult.OK
    End Function
End Class

''' <summary>Typing in a grid cell as a person does: the cell's editor, then the end of the edit.</summary>
Public Module GridTyping
    ''' <summary>True when the grid took the text and left edit mode.</summary>
    Public Function TypeInto(ByVal grid As DataGridView, ByVal nCol As Integer, ByVal nRow As Integer, ByVal sText As String) As Boolean
        grid.CurrentCell = grid.Item(nCol, nRow)
        grid.BeginEdit(True)
        grid.EditingControl.Text = sText
        Return grid.EndEdit()
    End Function
End Module

''' <summary>Input files for the MapInfo stand-in, and what it received.</summary>
Public Module MapInfoFiles
    Private ReadOnly Enc As Text.Encoding = Text.Encoding.GetEncoding(1251)

    Public Function NewFolder() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "mapinfo-tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDir)
        Return sDir
    End Function

    ''' <summary>Points the stand-in's log at a new file and returns its path.</summary>
    Public Function NewLog() As String
        Dim sFile As String = Path.Combine(NewFolder(), "mapinfo.log")
        Environment.SetEnvironmentVariable("MAPINFO_STANDIN_LOG", sFile)
        File.WriteAllText(sFile, "")
        Return sFile
    End Function

    ''' <summary>
    ''' A base table: .TAB header with fields such as "NAME Char (10)", .DAT rows in dBase layout, and
    ''' with points a .MAP holding one "Point x y" a row.
    ''' </summary>
    Public Function WriteTable(ByVal sDir As String, ByVal sName As String, ByVal fields() As String, ByVal rows()() As String, Optional ByVal bPoints As Boolean = False) As String
        Dim sTab As String = Path.Combine(sDir, sName & ".TAB")
        Dim tab As New List(Of String) From {"!table", "!version 300", "!charset WindowsCyrillic", "", "Definition Table", "  Type NATIVE Charset ""WindowsCyrillic""", "  Fields " & fields.Length}
        tab.AddRange(fields.Select(Function(f) "    " & f & " ;"))
        File.WriteAllLines(sTab, tab, Enc)
        Dim widths As New List(Of Integer)
        For Each f As String In fields
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(f, "\((\d+)")
            widths.Add(If(m.Success, CInt(m.Groups(1).Value), 11))
        Next
        Using dat As New BinaryWriter(File.Create(Path.ChangeExtension(sTab, ".DAT")))
            dat.Write(CByte(3)) : dat.Write(New Byte(2) {}) : dat.Write(rows.Length)
            dat.Write(CShort(33 + 32 * fields.Length)) : dat.Write(CShort(1 + widths.Sum)) : dat.Write(New Byte(19) {})
            For i As Integer = 0 To fields.Length - 1
                Dim name(10) As Byte
                Enc.GetBytes(fields(i).Split(" "c)(0), 0, Math.Min(10, fields(i).Split(" "c)(0).Length), name, 0)
                dat.Write(name) : dat.Write(CByte(AscW("C"c))) : dat.Write(New Byte(3) {}) : dat.Write(CByte(widths(i))) : dat.Write(New Byte(14) {})
            Next
            dat.Write(CByte(&HD))
            For Each row As String() In rows
                dat.Write(CByte(32))
                For i As Integer = 0 To fields.Length - 1
                    dat.Write(Enc.GetBytes(row(i).PadRight(widths(i))))
                Next
            Next
        End Using
        If bPoints Then File.WriteAllLines(Path.ChangeExtension(sTab, ".MAP"), rows.Select(Function(r, i) "Point " & (30 + i) & " 50"))
        Return sTab
    End Function

    ''' <summary>A raster table whose File line names sImage.</summary>
    Public Function WriteRaster(ByVal sDir As String, ByVal sName As String, ByVal sImage As String) As String
        Dim sTab As String = Path.Combine(sDir, sName & ".TAB")
        File.WriteAllLines(sTab, {"!table", "!version 300", "!charset WindowsCyrillic", "", "Definition Table", "  File """ & sImage & """", "  Type ""RASTER""", "  (0,0) (0,0) Label ""Pt 1"",", "  (1,1) (100,100) Label ""Pt 2""", "  CoordSys Earth Projection 1, 104", "  Units ""degree"""}, Enc)
        Return sTab
    End Function

    Public Function WriteWorkspace(ByVal sFile As String, ByVal ParamArray lines() As String) As String
        File.WriteAllLines(sFile, {"!Workspace", "!Version 600", "!Charset WindowsCyrillic"}.Concat(lines), Enc)
        Return sFile
    End Function

    ''' <summary>The rows of a table on disk, read through the stand-in as MapInfo would read them.</summary>
    Public Function ReadRows(ByVal sTab As String) As List(Of String())
        Dim MI As New MapInfoApplication
        MI.Do("Open Table """ & sTab & """ As READ_BACK")
        Dim nCols As Integer = CInt(MI.Eval("TableInfo(READ_BACK, 4)"))
        MI.Do("Select * from READ_BACK into Selection")
        Dim rows As New List(Of String())
        MI.Do("Fetch First From Selection")
        For r As Integer = 1 To CInt(MI.Eval("SelectionInfo(3)"))
            rows.Add(Enumerable.Range(1, nCols).Select(Function(c) MI.Eval("Selection.COL(" & c & ")")).ToArray)
            MI.Do("Fetch Next From Selection")
        Next
        Return rows
    End Function

    ''' <summary>The column names of a table on disk, from its .TAB header.</summary>
    Public Function ReadColumns(ByVal sTab As String) As String()
        Dim MI As New MapInfoApplication
        MI.Do("Open Table """ & sTab & """ As READ_BACK")
        Return Enumerable.Range(1, CInt(MI.Eval("TableInfo(READ_BACK, 4)"))).Select(Function(c) MI.Eval("ColumnInfo(READ_BACK, ""COL" & c & """, 1)")).ToArray
    End Function
End Module
