' Handles the table-structure part of the main form. Selecting a layer in lstLayers has the shared
' packager read that layer's fields into grdFields and its rows into grdTableData. The user can
' then add, remove, reorder and edit field rows, and Apply passes the edited grid back to
' packager. Cell edits are corrected on the spot so that names do not start with a digit and sizes
' stay between 1 and 255. Other handlers probe the registry for a COM registration, switch the UI
' language and restart, exit, open the batch and table-data windows, and export the grid through
' IxroVan.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports IxroVan

Partial Class frmWOR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the CLSID key's default value is non-empty. If the value is missing, the
    ''' supplied "" comes back and gives False. Any registry error is reported and also gives False.
    ''' </summary>
    Private Function MI_Test() As Boolean
        Try
            If Registry.GetValue("HKEY_CLASSES_ROOT\MapInfo.Application\CLSID", "", "") = "" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The controls in GroupBox4 can be used only while the checkbox is ticked.
    ''' </summary>
    Private Sub chkStructure_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStructure.CheckedChanged
        If chkStructure.Checked = True Then
            GroupBox4.Enabled = True
        Else
            GroupBox4.Enabled = False
        End If
    End Sub


#Region " Structure Changes "

    Private Sub cmdRemoveField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveField.Click
        On Error Resume Next
        Dim nResult As Short

        ' The last remaining row is never removed, so the structure always keeps at least one
        ' field.
        If grdFields.RowCount = 1 Then
            MsgBox(My.MySettings.Default("MSG_STRUCTURE_NOFIELD_" & My.Application.UIL).ToString, MsgBoxStyle.Information)
            Exit Sub
        Else
            nResult = MsgBox(My.MySettings.Default("MSG_DEL_ROW_" & My.Application.UIL).ToString, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2)
        End If

        ' Cancel, the default button, leaves the row in place.
        If nResult = vbOK Then
            grdFields.Rows.RemoveAt(grdFields.CurrentRow.Index)
        End If

    End Sub

    ''' <summary>
    ''' A new ColID is one above the largest existing ColID, with a floor of 1001. For example, IDs
    ''' 1, 2 and 5 give a maximum of 5, which is raised to 1000, so the new ID is 1001. Existing IDs
    ''' of 1003 give 1004.
    ''' </summary>
    Private Sub cmdAddField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddField.Click
        Dim i As Short
        Dim max_col_id As Short = 1

        For i = 0 To grdFields.RowCount - 1
            If CShort(grdFields("ColID", i).Value) > max_col_id Then
                max_col_id = grdFields("ColID", i).Value
            End If
        Next i
        If max_col_id < 1000 Then
            max_col_id = 1000
        End If
        max_col_id = max_col_id + 1
        grdFields.Rows.Add()
        ' A new row starts as a character field of size 20, named FIELD_ followed by its ColID.
        grdFields("Type", grdFields.RowCount - 1).Value = My.MySettings.Default("COL_TYPE_CHAR_" & My.Application.UIL).ToString
        grdFields("FieldSize", grdFields.RowCount - 1).Value = "20"
        grdFields("Field", grdFields.RowCount - 1).Value = "FIELD_" & max_col_id
        grdFields("ColID", grdFields.RowCount - 1).Value = max_col_id
    End Sub

    ''' <summary>
    ''' On error, control jumps to L0, which reports Err and restores the cursor.
    ''' </summary>
    Private Sub lstLayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLayers.SelectedIndexChanged
        On Error GoTo L0
        Dim i As Short
        Dim nResult As Short
        GroupBox12.Enabled = True
        GroupBox5.Enabled = True
        ' ARR_LAYERS_INFO holds 8 entries per layer along its first dimension, so Length / 8 is
        ' the number of layers. Entry 0 is matched against the layer name and entry 6 is tested as
        ' a flag.
        For i = 0 To packager.ARR_LAYERS_INFO.Length / 8 - 1
            If packager.ARR_LAYERS_INFO(0, i) = lstLayers.SelectedItem.ToString And packager.ARR_LAYERS_INFO(6, i) = True Then
                nResult = MsgBox(My.MySettings.Default("MSG_STRUCTURE_CHANCHED_" & My.Application.UIL).ToString & Chr(13) & Chr(10) & _
                My.MySettings.Default("MSG_STRUCTURE_CHANGE_CONT_" & My.Application.UIL).ToString, MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                ' Any answer other than No stops the scan and goes on to load the layer. No clears
                ' both grids and disables the editing groups.
                If nResult <> MsgBoxResult.No Then
                    Exit For
                Else
                    grdFields.RowCount = 0
                    grdTableData.RowCount = 0
                    grdTableData.ColumnCount = 0
                    GroupBox12.Enabled = False
                    GroupBox5.Enabled = False
                    Exit Sub
                End If
            End If

        Next i

        Cursor = Cursors.WaitCursor
        ' ARR_FIELDS is read only after ReadTableStructure has run for the selected layer. It
        ' holds 11 entries per field: 0 is the name, 1 the type code, 2 the size, 3 the indexed
        ' flag and 5 the ColID.
        packager.ReadTableStructure(lstLayers.SelectedItem.ToString)
        With grdFields
            .RowCount = 0
            For i = 0 To packager.ARR_FIELDS.Length / 11 - 1
                .Rows.Add()
                .Item("Field", .RowCount - 1).Value = packager.ARR_FIELDS(0, i).ToString
                ' Type codes 1 to 8, 37 and 38 map to localized type names. Any other code leaves
                ' the Type cell empty.
                Select Case CShort(packager.ARR_FIELDS(1, i))
                    Case 1
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_CHAR_" & My.Application.UIL).ToString
                    Case 2
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_DECIMAL_" & My.Application.UIL).ToString
                    Case 3
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_INT_" & My.Application.UIL).ToString
                    Case 4
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_SMALLINT_" & My.Application.UIL).ToString
                    Case 5
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_DATE_" & My.Application.UIL).ToString
                    Case 6
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_LOGICAL_" & My.Application.UIL).ToString
                    Case 7
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_GRAPHIC_" & My.Application.UIL).ToString
                    Case 8
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_FLOAT_" & My.Application.UIL).ToString
                    Case 37
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_TIME_" & My.Application.UIL).ToString
                    Case 38
                        .Item("Type", .RowCount - 1).Value = My.MySettings.Default("COL_TYPE_DATETIME_" & My.Application.UIL).ToString
                End Select
                ' A size that is Nothing or empty becomes an empty cell, so a type without a size
                ' shows no value.
                If packager.ARR_FIELDS(2, i) = Nothing OrElse packager.ARR_FIELDS(2, i).ToString = "" Then
                    .Item("FieldSize", .RowCount - 1).Value = ""
                Else
                    .Item("FieldSize", .RowCount - 1).Value = packager.ARR_FIELDS(2, i).ToString
                End If
                .Item("FieldIsIndexed", .RowCount - 1).Value = CBool(packager.ARR_FIELDS(3, i))

                .Item("ColID", .RowCount - 1).Value = packager.ARR_FIELDS(5, i).ToString
            Next i
        End With

        packager.ReadTableData(lstLayers.SelectedItem.ToString, grdTableData)
        Cursor = Cursors.Default
        Exit Sub

L0:
        MsgBox("Error " & Err.Number & ": " & Err.Description)
        Cursor = Cursors.Default

    End Sub


    Private Sub grdFields_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdFields.CellEndEdit
        ' Column 0 holds the field name. A name starting with a digit gets an underscore prefix,
        ' so "2020" becomes "_2020".
        If e.ColumnIndex = 0 Then
            Dim tableNameMatch As Match
            Dim tableNameExp As New Regex("\d")
            tableNameMatch = tableNameExp.Match(grdFields.Item(0, e.RowIndex).Value.ToString)
            If tableNameMatch.Success And tableNameMatch.Index = 0 Then
                grdFields.Item(0, e.RowIndex).Value = "_" & grdFields.Item(0, e.RowIndex).Value
            End If
        End If

        ' Column 2 holds the size. Any non-digit character, an empty value, or a number outside 1
        ' to 255 resets it to "20". For example, "abc" and "300" both become "20", while "12"
        ' stays.
        If e.ColumnIndex = 2 Then
            Dim fieldSizeMatch As Match
            Dim fieldSizeExp As New Regex("\D")
            fieldSizeMatch = fieldSizeExp.Match(grdFields.Item(2, e.RowIndex).Value.ToString)
            If fieldSizeMatch.Success Then
                grdFields.Item(2, e.RowIndex).Value = "20"
                Exit Sub
            End If
            ' This check is reached only when the regex found no non-digit. That covers the empty
            ' string, which would otherwise fail in CDbl below.
            If grdFields.Item(2, e.RowIndex).Value.ToString = "" Then
                grdFields.Item(2, e.RowIndex).Value = "20"
            End If
            If CDbl(grdFields.Item(2, e.RowIndex).Value) > 255 Or CDbl(grdFields.Item(2, e.RowIndex).Value) < 1 Then
                grdFields.Item(2, e.RowIndex).Value = "20"
            End If
        End If


    End Sub

    Private Sub cmdApplyFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyFields.Click
        Dim i As Short
        For i = 0 To grdFields.RowCount - 1
            ' A blank name, or the lone "_" the name check can leave, is replaced with FIELD_ plus
            ' the ColID from column 4. The grid is then handed to packager to apply.
            If grdFields.Item(0, i).Value.ToString.Trim = "" Or grdFields.Item(0, i).Value.ToString = "_" Then
                grdFields.Item(0, i).Value = "FIELD_" & grdFields.Item(4, i).Value.ToString
            End If
        Next i
        packager.Apply_Change_Table_Structure(grdFields, lstLayers.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Moves the current row up by inserting a blank row above the previous one and copying columns
    ''' 0 to 4 into it. The original row has shifted to index+1 by then and is removed. For index 3,
    ''' the new row goes in at 2, the original moves to 4 and is deleted, and the old row 2 ends up
    ''' at 3.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        On Error Resume Next
        Dim index As Short
        Dim grid As DataGridView
        grid = grdFields
        index = grid.CurrentRow.Index
        If index = 0 Then Exit Sub
        grid.Rows.Insert(index - 1, 1)
        grid.Item(0, index - 1).Value = grid.Item(0, index + 1).Value
        grid.Item(1, index - 1).Value = grid.Item(1, index + 1).Value
        grid.Item(2, index - 1).Value = grid.Item(2, index + 1).Value
        grid.Item(3, index - 1).Value = grid.Item(3, index + 1).Value
        grid.Item(4, index - 1).Value = grid.Item(4, index + 1).Value
        grid.Rows.RemoveAt(index + 1)
        grid.CurrentCell = grid.Item(0, index - 1)
    End Sub

    ''' <summary>
    ''' Moves the current row down by inserting a blank row after the next row, copying columns 0 to
    ''' 4 into it, and then deleting the original. For index 3, the insert goes at 5, row 3 is
    ''' removed, and the copy ends up at 4.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        On Error Resume Next
        Dim index As Short
        Dim grid As DataGridView
        grid = grdFields
        index = grid.CurrentRow.Index
        If index = grid.RowCount - 1 Then Exit Sub
        grid.Rows.Insert(index + 2, 1)
        grid.Item(0, index + 2).Value = grid.Item(0, index).Value
        grid.Item(1, index + 2).Value = grid.Item(1, index).Value
        grid.Item(2, index + 2).Value = grid.Item(2, index).Value
        grid.Item(3, index + 2).Value = grid.Item(3, index).Value
        grid.Item(4, index + 2).Value = grid.Item(4, index).Value
        grid.Rows.RemoveAt(index)
        grid.CurrentCell = grid.Item(0, index + 1)
    End Sub

    Private Sub tbtnChangeLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnChangeLanguage.Click
        SelectLanguage.ShowDialog()
        ' The chosen culture is written to the registry before Application.Restart, so the new
        ' process can pick it up.
        Registry.SetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "UILanguage", SelectLanguage.UI_culture)
        Application.Restart()
    End Sub

#End Region

    Private Sub tbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnExit.Click
        ' End stops the program at once, without the usual form closing events.
        Registry.SetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "Restart", 0)
        End
    End Sub


    Private Sub tbtnBatch_Click(sender As Object, e As EventArgs) Handles tbtnBatch.Click
        frmBatch.ShowDialog()
    End Sub

    Private Sub cmnuOpenInNewWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuOpenInNewWindow.Click
        ' Loads the selected layer's rows into the separate table window's grid and shows that
        ' window modally.
        packager.ReadTableData(lstLayers.SelectedItem.ToString, frmTableData.grdTableData)
        frmTableData.Text = My.MySettings.Default("WIN_TABDATA_NAME_" & My.Application.UIL).ToString & lstLayers.SelectedItem.ToString
        frmTableData.ShowDialog()
    End Sub


    Private Sub cmnuExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuExport.Click
        Dim FileToSave As New SaveFileDialog
        Dim exportFileName As String
        On Error Resume Next
        FileToSave.Title = My.MySettings.Default("DLG_EXPORT_TO_" & My.Application.UIL).ToString
        FileToSave.Filter = "Microsoft Excel (*.XLS)|*.xls|HTML Document (*.HTM)|*.htm"
        FileToSave.ShowDialog()
        ' An empty FileName means the dialog was cancelled.
        If FileToSave.FileName = "" Then
            Exit Sub
        Else
            exportFileName = FileToSave.FileName
        End If
        FileToSave.Dispose()


        Dim objExport As New IxroVan.IxroVan
        ' Only an extension of exactly ".xls" in lower case selects the Excel export. Every other
        ' file name goes to the HTML export.
        If FileIO.FileSystem.GetFileInfo(exportFileName).Extension = ".xls" Then
            objExport.XLSExport(exportFileName, "WOR_PACK_NET", lstLayers.SelectedItem.ToString, grdTableData)
        Else
            objExport.HTMLExport(exportFileName, "WOR_PACK_NET", lstLayers.SelectedItem.ToString, grdTableData)
        End If
        ' The path is wrapped in quotes so that the file opens in Explorer even when the path
        ' contains spaces.
        packager.RunProcess("explorer.exe " & Chr(34) & exportFileName & Chr(34), False)

        objExport = Nothing
    End Sub
End Class
