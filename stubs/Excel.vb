' Stand-in for Microsoft Excel, the host program that IxroVan.XLSExport drives through
' CreateObject("Excel.Application"). It is not Excel: it holds one sheet of cell texts and knows only
' the members XLSExport calls. SaveAs writes the sheet as plain text, one line a row, cells separated
' by tabs.

<ProgId("Excel.Application"), ComVisible(True)>
Public Class ExcelApplication
    Friend ReadOnly Sheet As New ExcelSheet
    Private ReadOnly Book As New ExcelWorkbook(Me)

    Public Property SheetsInNewWorkbook As Integer
    Public Property Selection As ExcelRange

    Public ReadOnly Property Workbooks As ExcelWorkbook
        Get
            Return Book
        End Get
    End Property

    Public ReadOnly Property ActiveWorkbook As ExcelWorkbook
        Get
            Return Book
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As ExcelSheet
        Get
            Return Sheet
        End Get
    End Property

    ''' <summary>All cells of the sheet.</summary>
    Public ReadOnly Property Cells As ExcelRange
        Get
            Return New ExcelRange(Me, 1, 1, Integer.MaxValue, Integer.MaxValue)
        End Get
    End Property

    ''' <summary>One cell; setting it stores the cell's text.</summary>
    Public Property Cells(ByVal nRow As Integer, ByVal nCol As Integer) As Object
        Get
            Return New ExcelRange(Me, nRow, nCol, nRow, nCol)
        End Get
        Set(ByVal value As Object)
            Sheet.Values((nRow, nCol)) = CStr(value)
        End Set
    End Property

    ''' <summary>A range such as "A1:D4".</summary>
    Public Function Range(ByVal sAddress As String) As ExcelRange
        ' Only a two-corner address such as "A1:D4" matches; a single cell such as "A1", which
        ' Excel accepts, makes the CInt below throw.
        Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(sAddress, "^([A-Z]+)(\d+):([A-Z]+)(\d+)$")
        Return New ExcelRange(Me, CInt(m.Groups(2).Value), ColumnNumber(m.Groups(1).Value), CInt(m.Groups(4).Value), ColumnNumber(m.Groups(3).Value))
    End Function

    ''' <summary>Whole rows such as "1:1".</summary>
    Public Function Rows(ByVal sRows As String) As ExcelRange
        Dim parts() As String = sRows.Split(":"c)
        Return New ExcelRange(Me, CInt(parts(0)), 1, CInt(parts(1)), Integer.MaxValue)
    End Function

    ''' <summary>
    ''' Quit does nothing here, unlike Excel, which closes the application.
    ''' </summary>
    Public Sub Quit()
    End Sub

    Private Shared Function ColumnNumber(ByVal sLetters As String) As Integer
        Dim n As Integer
        For Each c As Char In sLetters
            n = n * 26 + (AscW(c) - AscW("A"c) + 1)
        Next
        Return n
    End Function

    Friend Shared Function ColumnLetters(ByVal nCol As Integer) As String
        Dim s As String = ""
        Do While nCol > 0
            s = ChrW(AscW("A"c) + (nCol - 1) Mod 26) & s
            nCol = (nCol - 1) \ 26
        Loop
        Return s
    End Function
End Class

Public Class ExcelWorkbook
    Private ReadOnly App As ExcelApplication

    Friend Sub New(ByVal app As ExcelApplication)
        Me.App = app
    End Sub

    Public Function Add() As ExcelWorkbook
        ' Add empties the one shared sheet and returns this same workbook, unlike Excel's
        ' Workbooks.Add, which opens a new workbook beside the open ones.
        App.Sheet.Values.Clear()
        Return Me
    End Function

    Public Sub SaveAs(ByVal sFile As String)
        Dim nRows, nCols As Integer
        For Each key As (Integer, Integer) In App.Sheet.Values.Keys
            nRows = Math.Max(nRows, key.Item1)
            nCols = Math.Max(nCols, key.Item2)
        Next
        Dim lines As New List(Of String)
        For r As Integer = 1 To nRows
            Dim cells As New List(Of String)
            For c As Integer = 1 To nCols
                cells.Add(If(App.Sheet.Values.ContainsKey((r, c)), App.Sheet.Values((r, c)), ""))
            Next
            lines.Add(String.Join(vbTab, cells))
        Next
        IO.File.WriteAllLines(sFile, lines)
    End Sub
End Class

Public Class ExcelSheet
    Friend ReadOnly Values As New Dictionary(Of (Integer, Integer), String)
    Public Property Name As String
End Class

Public Class ExcelRange
    Private ReadOnly App As ExcelApplication
    Private ReadOnly Row1, Col1, Row2, Col2 As Integer
    Private ReadOnly BorderList As New Dictionary(Of Integer, ExcelBorder)

    Friend Sub New(ByVal app As ExcelApplication, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
        Me.App = app
        Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
    End Sub

    Public ReadOnly Property Address As String
        Get
            ' Gives only the top-left cell: a range read from "A1:D4" answers "$A$1", where Excel
            ' answers "$A$1:$D$4".
            Return "$" & ExcelApplication.ColumnLetters(Col1) & "$" & Row1
        End Get
    End Property

    Public ReadOnly Property EntireColumn As ExcelRange
        Get
            Return New ExcelRange(App, 1, Col1, Integer.MaxValue, Col2)
        End Get
    End Property

    Public ReadOnly Property Borders(ByVal nIndex As Integer) As ExcelBorder
        Get
            If Not BorderList.ContainsKey(nIndex) Then BorderList(nIndex) = New ExcelBorder
            Return BorderList(nIndex)
        End Get
    End Property

    Public Sub [Select]()
        App.Selection = Me
    End Sub

    Public Sub AutoFit()
    End Sub

    ''' <summary>Inserts blank rows where the range stands; the rows below move down.</summary>
    Public Sub Insert(Optional ByVal Shift As Object = Nothing)
        ' Shift is ignored and whole rows from Row1 down move, whatever columns the range spans,
        ' whereas Excel shifts only the covered cells of a range that is not whole rows.
        Dim nCount As Integer = Row2 - Row1 + 1
        Dim moved As New Dictionary(Of (Integer, Integer), String)
        For Each pair As KeyValuePair(Of (Integer, Integer), String) In App.Sheet.Values
            moved(If(pair.Key.Item1 >= Row1, (pair.Key.Item1 + nCount, pair.Key.Item2), pair.Key)) = pair.Value
        Next
        App.Sheet.Values.Clear()
        For Each pair As KeyValuePair(Of (Integer, Integer), String) In moved
            App.Sheet.Values(pair.Key) = pair.Value
        Next
    End Sub
End Class

Public Class ExcelBorder
    Public Property LineStyle As Integer
    Public Property Weight As Integer
    Public Property ColorIndex As Integer
End Class
