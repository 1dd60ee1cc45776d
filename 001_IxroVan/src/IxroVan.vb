''' <summary>
''' Exports the rows of a DataGridView to an Excel workbook or to an HTML page, and opens a path
''' through the Windows shell. XLSExport drives Excel by late-bound COM through the public objE
''' field, which holds the Excel instance only while an export runs and is reset to Nothing
''' afterwards. HTMLExport builds the whole page in memory and writes it to disk in one step. Both
''' exports take header text from the grid's columns and values by column and row index, so the
''' output keeps the grid's column order.
''' </summary>
Public Class IxroVan
    ''' <summary>
    ''' These are Excel constant values, declared here because objE is late-bound and the Excel
    ''' enumerations are not referenced by name.
    ''' </summary>
    Private Const xlWait As Integer = 2
    Private Const xlDefault As Integer = -4143

    Private Const xlNone As Integer = -4142
    Private Const xlDiagonalDown As Integer = 5
    Private Const xlDiagonalUp As Integer = 6
    Private Const xlEdgeBottom As Integer = 9
    Private Const xlEdgeLeft As Integer = 7
    Private Const xlEdgeRight As Integer = 10
    Private Const xlEdgeTop As Integer = 8
    Private Const xlInsideHorizontal As Integer = 12
    Private Const xlInsideVertical As Integer = 11
    Private Const xlContinuous As Integer = 1
    Private Const xlLineStyleNone As Integer = -4142

    Private Const xlHairline As Integer = 1
    Private Const xlMedium As Integer = -4138
    Private Const xlThick As Integer = 4
    Private Const xlThin As Integer = 2
    Private Const xlAutomatic As Integer = -4105

    Private Const xlDown As Integer = -4121

    Private Const xlLocationAsNewSheet As Integer = 1
    Private Const xlLocationAsObject As Integer = 2
    Private Const xlLocationAutomatic As Integer = 3

    Private Const xlCategory As Integer = 1
    Private Const xlValue As Integer = 2
    Private Const xlSeriesAxis As Integer = 3
    ''' <summary>
    ''' Holds the Excel.Application COM object during XLSExport; it is Nothing before the first call
    ''' and after each call ends.
    ''' </summary>
    Public objE

    ''' <summary>
    ''' Writes headers to row 1 and grid values from row 2, then borders the filled block, inserts a
    ''' blank row above it and saves the workbook to sFile.
    ''' </summary>
    Public Sub XLSExport(ByVal sFile As String, ByVal sListName As String, ByVal sName As String, ByVal grid As DataGridView)
        Dim iRow, iCol, i_Col_Count, i_Row_Count As Integer
        Dim sSummRange As String

        ' An existing file is moved to the recycle bin first, so SaveAs never meets a file already
        ' at that path.
        If FileIO.FileSystem.FileExists(sFile) Then
            FileIO.FileSystem.DeleteFile(sFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
        End If

        ' CreateObject runs before the Try, so if Excel cannot be started the Finally block is not
        ' reached and the exception goes to the caller.
        objE = CreateObject("Excel.Application")
        Try
            i_Col_Count = grid.Columns.Count
            i_Row_Count = grid.Rows.Count


            objE.SheetsInNewWorkbook = 1
            objE.Workbooks.Add()
            objE.ActiveSheet.Name = sListName

            ' Excel cells are 1-based while grid columns are 0-based, hence iCol - 1.
            For iCol = 1 To i_Col_Count
                objE.Cells(1, iCol) = grid.Columns(iCol - 1).HeaderText
            Next


            ' With no rows the workbook is saved with the header row only, without borders,
            ' autofit or the inserted top row.
            If i_Row_Count > 0 Then
                For iRow = 0 To i_Row_Count - 1
                    For iCol = 0 To i_Col_Count - 1
                        ' The offset of 2 leaves row 1 for the headers; CStr turns a Nothing value
                        ' into an empty string.
                        objE.Cells(iRow + 2, iCol + 1) = CStr(grid.Item(iCol, iRow).Value)
                    Next
                Next
                objE.Cells.Select()
                objE.Cells.EntireColumn.AutoFit()
                ' This is the address of the bottom-right data cell: with 3 rows and 4 columns,
                ' Cells(4, 4).Address is "$D$4", which becomes "D4" and then the range "A1:D4".
                sSummRange = CStr(objE.Cells(i_Row_Count + 1, i_Col_Count).Address)
                sSummRange = Replace(sSummRange, "$", "")

                ' Применяем границу области суммы
                sSummRange = "A1:" & sSummRange
                objE.Range(sSummRange).Select()
                ' Clearing the diagonals leaves only edges and inside lines.
                objE.Selection.Borders(xlDiagonalDown).LineStyle = xlNone
                objE.Selection.Borders(xlDiagonalUp).LineStyle = xlNone

                ' Each outer edge and the inside lines get a continuous thin line in the automatic
                ' colour, so every cell in the range is boxed.
                objE.Selection.Borders(xlEdgeLeft).LineStyle = xlContinuous
                objE.Selection.Borders(xlEdgeLeft).Weight = xlThin
                objE.Selection.Borders(xlEdgeLeft).ColorIndex = xlAutomatic

                objE.Selection.Borders(xlEdgeTop).LineStyle = xlContinuous
                objE.Selection.Borders(xlEdgeTop).Weight = xlThin
                objE.Selection.Borders(xlEdgeTop).ColorIndex = xlAutomatic

                objE.Selection.Borders(xlEdgeBottom).LineStyle = xlContinuous
                objE.Selection.Borders(xlEdgeBottom).Weight = xlThin

                objE.Selection.Borders(xlEdgeBottom).ColorIndex = xlAutomatic

                objE.Selection.Borders(xlEdgeRight).LineStyle = xlContinuous
                objE.Selection.Borders(xlEdgeRight).Weight = xlThin
                objE.Selection.Borders(xlEdgeRight).ColorIndex = xlAutomatic

                objE.Selection.Borders(xlInsideVertical).LineStyle = xlContinuous
                objE.Selection.Borders(xlInsideVertical).Weight = xlThin

                objE.Selection.Borders(xlInsideVertical).ColorIndex = xlAutomatic

                objE.Selection.Borders(xlInsideHorizontal).LineStyle = xlContinuous
                objE.Selection.Borders(xlInsideHorizontal).Weight = xlThin


                objE.Selection.Borders(xlInsideHorizontal).ColorIndex = xlAutomatic
                ' The row is inserted after the borders are set, so the bordered block moves down
                ' with its cells and starts at A2.
                objE.Rows("1:1").Select()
                objE.Selection.Insert(Shift:=xlDown)

            End If

            objE.ActiveWorkbook.SaveAs(sFile)
        Finally
            ' Excel is closed even when a step above fails, so no hidden Excel is left running.
            objE.Quit()
            objE = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Passes ProgramName as the argument to explorer.exe, so the shell opens that file or folder
    ''' with whatever is associated with it.
    ''' </summary>
    Public Sub RunProcess(ByVal ProgramName As String)
        Const ERROR_FILE_NOT_FOUND As Integer = 2
        Const ERROR_ACCESS_DENIED As Integer = 5

        Dim info As New System.Diagnostics.ProcessStartInfo

        'Change the properties of the ProcessStartInfo object

        Try
            info.CreateNoWindow = True
            info.WindowStyle = ProcessWindowStyle.Normal
            info.Arguments = ProgramName
            info.FileName = "explorer.exe"

            System.Diagnostics.Process.Start(info)

        Catch ex As System.ComponentModel.Win32Exception
            ' Only these two native codes show a message box; any other Win32Exception is caught
            ' and the call ends quietly, while exceptions of other types reach the caller.
            If ex.NativeErrorCode = ERROR_FILE_NOT_FOUND Then

                MsgBox(ex.Message)
            ElseIf ex.NativeErrorCode = ERROR_ACCESS_DENIED Then
                MsgBox(ex.Message & vbCrLf & "You do not have access " _
                & "permissions to this file.")
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Builds the page as one string: the title, CSS rules from project resources, sName as the
    ''' heading, the current date and time, then one table row per grid row.
    ''' </summary>
    Public Sub HTMLExport(ByVal sFile As String, ByVal sTitle As String, ByVal sName As String, ByVal grid As DataGridView)

        Dim sHTML As New Text.StringBuilder
        Dim i_Col As Integer
        Dim i_Row As Integer
        Dim i_Col_Count As Integer
        Dim i_Row_Count As Integer
        Dim sCurText As String
        Dim stream_obj As IO.StreamWriter
        Dim e_enc As Text.Encoding

        sHTML.Append("<html><head><title>" & sTitle & "</title><style>")
        sHTML.Append(My.Resources.td)
        sHTML.Append(My.Resources.td_hover)
        sHTML.Append(My.Resources.a)
        sHTML.Append(My.Resources.a_hover)
        sHTML.Append(My.Resources.body)
        sHTML.Append(My.Resources.table)
        sHTML.Append(My.Resources.div)
        ' Format(Now, "G") gives the general date and time in the current culture's pattern.
        sHTML.Append("</style></head><body><h2 align=center>" & sName & "</h2><h4>Дата: " & Format(Now, "G") & "</h4>")
        sHTML.Append("<table width=100% border=0 cellpadding=0 cellspacing=0 align=center>")

        With grid
            i_Row_Count = .Rows.Count
            i_Col_Count = .Columns.Count

            sHTML.Append("<tr>")
            For i_Col = 0 To i_Col_Count - 1
                sHTML.Append("<td><strong>" & .Columns(i_Col).HeaderText & "</strong></td>")
            Next
            sHTML.Append("</tr>")


            For i_Row = 0 To i_Row_Count - 1
                sHTML.Append("<tr>")

                For i_Col = 0 To i_Col_Count - 1
                    sCurText = CStr(.Item(i_Col, i_Row).Value)

                    ' Empty values, including Nothing, which CStr turns into "", get a
                    ' non-breaking space so the cell is not left without content.
                    If sCurText = "" Then
                        sHTML.Append("<td>&nbsp;</td>")
                    Else
                        sHTML.Append("<td>" & sCurText & "</td>")
                    End If
                Next

                sHTML.Append("</tr>")

            Next

        End With

        sHTML.Append("</table><br /><br /><div>Created by DRANELOR; <a href=mailto:author@mail.example>author@mail.example</a></div></body></html>")

        ' Code page 1251 sets the byte encoding of the written file.
        e_enc = System.Text.Encoding.GetEncoding(1251)

        ' Passing False overwrites any existing file; the writer is opened before the Try, so a
        ' failure to open leaves nothing to clean up here.
        stream_obj = New System.IO.StreamWriter(sFile, False, e_enc)

        Try
            stream_obj.Write(sHTML.ToString)
            stream_obj.Close()
        Finally
            ' Dispose still releases the file if Write throws before Close is reached.
            If Not (stream_obj Is Nothing) Then stream_obj.Dispose()
        End Try
    End Sub
End Class
