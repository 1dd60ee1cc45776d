''' <summary>
''' Builds a grid of workspace files with per-row options and packs each file in turn into one
''' chosen output folder with a Package object. Columns are created in code at load in a fixed
''' order, and every handler reaches cells by those column indexes. The pack button first checks the
''' folder and all paths. It then sets the application-wide input and output values for each row,
''' fills a PackSettings from the row's cells and calls the packager steps, adding any finalize
''' error to the shared log text. After the last row the log is written and opened in Notepad, while
''' hover handlers show and clear localized hints in lblBatchStatus.
''' </summary>
Public Class frmBatch
    ''' <summary>
    ''' Replaced by a new Package on each pack run and used for every row of that run; it is not
    ''' recreated between rows.
    ''' </summary>
    Dim packager As Package

    Private Sub grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid.CellClick
        ' Only the button column reacts to a click; clicks in any other column do nothing.
        Select Case e.ColumnIndex
            Case 0
                ' Header clicks arrive with RowIndex -1, which has no path cell to fill.
                If e.RowIndex < 0 Then Exit Sub
                With cdlOpen
                    ' The chosen file is written into column 1; a cancelled dialog changes nothing.
                    If .ShowDialog(Me) = DialogResult.OK Then grid.Item(1, e.RowIndex).Value = .FileName
                End With
        End Select
    End Sub

    Private Sub grid_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid.CellMouseEnter
        ' On a header cell RowIndex is -1 and any grid.Item call throws; Resume Next skips only
        ' that statement. Columns 0, 2, 3 and 4 still put the column tip in the label, while
        ' columns 1 and 5 leave the label as it was.
        On Error Resume Next
        Select Case e.ColumnIndex
            Case 0
                grid.Cursor = Cursors.Hand
                grid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = grid.Columns(e.ColumnIndex).ToolTipText
                lblBatchStatus.Text = grid.Columns(e.ColumnIndex).ToolTipText
            ' The path column uses the plain cursor and shows the cell's own value, so a path
            ' wider than its 360-pixel column can still be read whole.
            Case 1
                grid.Cursor = Cursors.Default
                grid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = grid.Item(e.ColumnIndex, e.RowIndex).Value
                lblBatchStatus.Text = grid.Item(e.ColumnIndex, e.RowIndex).Value
            Case 2
                grid.Cursor = Cursors.Hand
                grid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = grid.Columns(e.ColumnIndex).ToolTipText
                lblBatchStatus.Text = grid.Columns(e.ColumnIndex).ToolTipText
            Case 3
                grid.Cursor = Cursors.Hand
                grid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = grid.Columns(e.ColumnIndex).ToolTipText
                lblBatchStatus.Text = grid.Columns(e.ColumnIndex).ToolTipText
            Case 4
                grid.Cursor = Cursors.Hand
                grid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = grid.Columns(e.ColumnIndex).ToolTipText
                lblBatchStatus.Text = grid.Columns(e.ColumnIndex).ToolTipText
            ' The raster column shows the chosen option text rather than the column tip.
            Case 5
                grid.Cursor = Cursors.Hand
                grid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = grid.Item(e.ColumnIndex, e.RowIndex).Value
                lblBatchStatus.Text = grid.Item(e.ColumnIndex, e.RowIndex).Value
        End Select
    End Sub

    Private Sub grid_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid.CellMouseLeave
        ' Restores the cursor and clears the hint for every column, headers included, whatever the
        ' enter handler set.
        grid.Cursor = Cursors.Default
        lblBatchStatus.Text = ""
    End Sub

    'Folder Browse Button
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        With cdlFolder
            ' Like every text on this form, the description is read from a settings key whose
            ' suffix is the current UIL value.
            .Description = My.MySettings.Default.Item("DLG_SELECT_DIR_" & My.Application.UIL).ToString
            ' The backslash is appended because output paths are built by plain concatenation. A
            ' cancelled dialog leaves the box as it is.
            If .ShowDialog(Me) = DialogResult.OK AndAlso IO.Directory.Exists(.SelectedPath & "\") Then
                txtBatchPath.Text = .SelectedPath & "\"
            End If
        End With
    End Sub

    Private Sub cmdBatchClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBatchClose.Click
        Me.Close()
    End Sub

   
    ''' <summary>
    ''' Builds the six grid columns in code; widths are in pixels, and every column starts
    ''' unsortable.
    ''' </summary>
    Private Sub frmBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'VYTVORENIE STLPCEKA TLACITKA...
        Dim colBtnOpen As New DataGridViewButtonColumn
        With colBtnOpen
            .Name = "Open"
            .HeaderText = "..."
            .Width = 22
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ToolTipText = My.MySettings.Default.Item("BATCH_GRD_OPEN_TIP_" & My.Application.UIL).ToString
        End With

        'Vytvorenie DataGrid Stlpca Nazov Map
        Dim colTxtPath As New DataGridViewTextBoxColumn
        With colTxtPath
            .Name = "WOR"
            .HeaderText = My.MySettings.Default.Item("BATCH_GRD_WOR_" & My.Application.UIL).ToString
            .Width = 360
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ToolTipText = My.MySettings.Default.Item("BATCH_GRD_WOR_TIP_" & My.Application.UIL).ToString
        End With

        'VYTVORENIE STLPCEKA CHECKBOXU...
        Dim colCheckFont As New DataGridViewCheckBoxColumn
        With colCheckFont
            .Name = "Font"
            .HeaderText = My.MySettings.Default.Item("BATCH_GRD_FONT_" & My.Application.UIL).ToString
            .Width = 40
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Resizable = DataGridViewTriState.[False]
            .ToolTipText = My.MySettings.Default.Item("BATCH_GRD_FONT_TIP_" & My.Application.UIL).ToString
        End With

        'VYTVORENIE STLPCEKA CHECKBOXU...
        Dim colCheckPEN As New DataGridViewCheckBoxColumn
        With colCheckPEN
            .Name = "PEN"
            .HeaderText = "PEN"
            .Width = 40
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Resizable = DataGridViewTriState.[False]
            .ToolTipText = My.MySettings.Default.Item("BATCH_GRD_PEN_TIP_" & My.Application.UIL).ToString
        End With

        'VYTVORENIE STLPCEKA CHECKBOXU...
        Dim colCheckTrees As New DataGridViewCheckBoxColumn
        With colCheckTrees
            .Name = "Tree"
            .HeaderText = My.MySettings.Default.Item("BATCH_GRD_TREE_" & My.Application.UIL).ToString
            .Width = 40
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Resizable = DataGridViewTriState.[False]
            .ToolTipText = My.MySettings.Default.Item("BATCH_GRD_TREE_TIP_" & My.Application.UIL).ToString
        End With

        'VYTVORENIE STLPCEKA LISTBOX...
        Dim colCombo As New DataGridViewComboBoxColumn
        With colCombo
            .Name = "Raster"
            .HeaderText = My.MySettings.Default.Item("BATCH_GRD_COLRASTER_" & My.Application.UIL).ToString
            .Width = 140
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoComplete = True
            .ToolTipText = My.MySettings.Default.Item("BATCH_GRD_RASTER_TIP_" & My.Application.UIL).ToString
            ' These are the same localized texts that cmdBatchPack_Click compares against, so the
            ' keys here and there must match; the order is NOCOPY, COPY, LOWCOPY, EMPTYCOPY.
            .Items.Add(My.MySettings.Default.Item("BATCH_RASTER_NOCOPY_" & My.Application.UIL).ToString)
            .Items.Add(My.MySettings.Default.Item("BATCH_RASTER_COPY_" & My.Application.UIL).ToString)
            .Items.Add(My.MySettings.Default.Item("BATCH_RASTER_LOWCOPY_" & My.Application.UIL).ToString)
            .Items.Add(My.MySettings.Default.Item("BATCH_RASTER_EMPTYCOPY_" & My.Application.UIL).ToString)
        End With

        'Do Datovej mriezky pridame nas vlastny stlpec
        With grid.Columns
            ' The add order fixes the indexes the handlers use: 0 open button, 1 path, 2 Font, 3
            ' PEN, 4 Tree, 5 Raster. Reordering these lines breaks every grid.Item(n, ...) lookup.
            .Add(colBtnOpen)
            .Add(colTxtPath)
            .Add(colCheckFont)
            .Add(colCheckPEN)
            .Add(colCheckTrees)
            .Add(colCombo)
        End With

        grid.Rows.Add()  'Prvy riadok je vzdy default přidany.
        ' The starting row gets the no-copy raster text, so the pack step finds a known combo
        ' value even if the user never opens it.
        grid.Item(5, 0).Value = My.MySettings.Default.Item("BATCH_RASTER_NOCOPY_" & My.Application.UIL).ToString

        ' Only the path column is made sortable, and only after creation. Sorting reorders rows,
        ' so the packing order and the row index used for repeated folder names follow the sorted
        ' order.
        grid.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
    End Sub

    ''' <summary>
    ''' e.RowIndex is the first of the added rows; that row gets the no-copy text so it starts with
    ''' a known combo value.
    ''' </summary>
    Private Sub grid_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles grid.RowsAdded
        'VZDY PRI PRIDANI NOVEHO RIADKU DAJME DO COMBO-ROW PRIDANY TYP RASTRA: NIE. (predchadzajuce riadky sa nemenia)
        grid.Item(5, e.RowIndex).Value = My.MySettings.Default.Item("BATCH_RASTER_NOCOPY_" & My.Application.UIL).ToString
    End Sub

    Private Sub cmdBatchPack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBatchPack.Click
        ' Errors inside the run are skipped statement by statement instead of stopping the loop;
        ' only the error from FinalizeWOR is checked below.
        On Error Resume Next

        'Skontrolujeme vyplnene udaje..
        If Not FileIO.FileSystem.DirectoryExists(txtBatchPath.Text) Then
            MsgBox(My.MySettings.Default.Item("DLG_SELECT_DIR_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Kontrola ci riadky su vyplnene...
        For i As Int16 = 0 To grid.Rows.Count - 1 Step 1
            ' An empty path cell holds Nothing and counts as missing. The first failing row is
            ' selected so the user can see which one to correct.
            If Not FileIO.FileSystem.FileExists(grid.Item(1, i).Value) Then
                MsgBox(My.MySettings.Default.Item("DLG_BATCH_NOWOR_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
                grid.ClearSelection()
                grid.Rows(i).Selected = True
                Exit Sub
            End If
        Next

        'ak su riadky ok...tak spustime davkove spracovavanie
        packager = New Package()

        'Nasimulujeme vstup uzivatela.
        Dim psSettings As Package.PackSettings 'Nastavenie packovania
        Dim rasterMode As Package.RasterCopy
        ' Holds the lower-cased output folders already used in this run only; folders from earlier
        ' runs are not in it.
        Dim usedDirs As New List(Of String)

        For i As Int16 = 0 To grid.Rows.Count - 1 Step 1
            ' Reset at the start of each row so no value from the previous row remains. All these
            ' application-wide values are set before any packager call for the row.
            My.Application.WOR_FILE_TEXT = ""
            My.Application.WOR_INPUT_PATH = grid.Item(1, i).Value
            ' Folder name plus file name with dots changed to underscores. For "D:\out\" and
            ' "C:\maps\city.wor" this gives "D:\out\city_wor", and WOR_OUTPUT_PATH is
            ' "D:\out\city_wor\city.wor". A later workspace with the same file name gets its row
            ' number as well ("D:\out\city_wor_3"), so it keeps its own folder. txtBatchPath must
            ' end with a backslash, which the browse button adds.
            My.Application.WOR_OUTPUT_DIR = txtBatchPath.Text & _
                                            Replace(FileIO.FileSystem.GetFileInfo(grid.Item(1, i).Value).Name, ".", "_")
            ' The comparison is in lower case, so C:\a\City.wor and C:\b\city.WOR count as the
            ' same folder. The suffix is the zero-based loop index i, so the third row gets "_2".
            If usedDirs.Contains(My.Application.WOR_OUTPUT_DIR.ToLower) Then My.Application.WOR_OUTPUT_DIR = My.Application.WOR_OUTPUT_DIR & "_" & i
            usedDirs.Add(My.Application.WOR_OUTPUT_DIR.ToLower)
            My.Application.WOR_OUTPUT_PATH = My.Application.WOR_OUTPUT_DIR & "\" & FileIO.FileSystem.GetFileInfo(grid.Item(1, i).Value).Name
            ' Both are fixed off for every batch row, because the grid has no columns for them.
            psSettings.OpenWOR = False
            psSettings.OpenWORFolder = False
            ' A checkbox cell that was never changed holds Nothing, which converts to False.
            psSettings.FontCopy = grid.Item(2, i).Value
            psSettings.PENCopy = grid.Item(3, i).Value
            psSettings.CreateTreeMap = grid.Item(4, i).Value
            ' Texts are matched against the localized strings, not indexes. The three copy choices
            ' all give RasterCopy = True, and rasterMode carries which one to CreateRaster. A text
            ' matching none of the four leaves both unchanged from the previous row.
            Select Case grid.Item(5, i).Value
                Case My.MySettings.Default.Item("BATCH_RASTER_NOCOPY_" & My.Application.UIL).ToString
                    psSettings.RasterCopy = False
                Case My.MySettings.Default.Item("BATCH_RASTER_COPY_" & My.Application.UIL).ToString
                    psSettings.RasterCopy = True
                    rasterMode = Package.RasterCopy.RASTER_COPY
                Case My.MySettings.Default.Item("BATCH_RASTER_LOWCOPY_" & My.Application.UIL).ToString
                    psSettings.RasterCopy = True
                    rasterMode = Package.RasterCopy.RASTER_LOW_COPY
                Case My.MySettings.Default.Item("BATCH_RASTER_EMPTYCOPY_" & My.Application.UIL).ToString
                    psSettings.RasterCopy = True
                    rasterMode = Package.RasterCopy.RASTER_COPY_EMPTY
            End Select

            'Spustenie pakovania
            packager.CreateLayersArray(My.Application.WOR_INPUT_PATH)
            packager.MapSaver()
            packager.PackingWOR(psSettings)
            If psSettings.RasterCopy Then
                ' ARR_RASTER row 1 is written only after PrepCreateEmptyRaster and before
                ' CreateRaster, so the row's choice replaces any mode stored there.
                packager.PrepCreateEmptyRaster()
                ' Each raster found gets the row's choice; the last column of ARR_RASTER holds none.
                For j As Short = 0 To packager.ARR_RASTER.Length / 2 - 2
                    packager.ARR_RASTER(1, j) = rasterMode
                Next
                packager.CreateRaster(True)
            End If
            If psSettings.PENCopy Then
                ' The status display is shown only when PEN files are saved, but it is closed
                ' after the loop in every case.
                status.ShowStatus(My.MySettings.Default.Item("STATUS_SAVE_PEN_" & My.Application.UIL).ToString, False, 0)
                ' The support subfolder is created inside the row's output folder only when it is
                ' missing. It is then passed with a trailing backslash.
                If Not IO.Directory.Exists(My.Application.WOR_OUTPUT_DIR & "\support") Then
                    IO.Directory.CreateDirectory(My.Application.WOR_OUTPUT_DIR & "\support")
                End If
                packager.SavePEN(My.Application.WOR_OUTPUT_DIR & "\support\")
            End If
            ' The steps above pass over their own errors. A workspace that cannot be written is
            ' shown and kept in the report, and later rows still run.
            Err.Clear()
            packager.FinalizeWOR()
            ' The message names the input file, so the user can tell which row failed while the
            ' loop goes on to the next one.
            If Err.Number <> 0 Then
                MsgBox("Error " & Err.Number & ": " & Err.Description & vbCrLf & My.Application.WOR_INPUT_PATH, MsgBoxStyle.Critical)
                My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "Error " & Err.Number & ": " & Err.Description & ", " & My.Application.WOR_INPUT_PATH
                Err.Clear()
            End If

        Next

        ' WriteLOG is given the program folder, and Notepad is pointed at wor_pack.txt in that
        ' same folder, so the two paths must stay in step.
        packager.WriteLOG(Application.StartupPath)
        packager.RunProcess("notepad.exe " & Application.StartupPath & "\wor_pack.txt", False)

        ' Reached after every row has run, including runs where no row saved PEN files.
        status.Close()

    End Sub

    Private Sub cmdAddRow_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAddRow.MouseClick
        ' Adding a row raises RowsAdded, which fills in the raster default for it.
        grid.Rows.Add()
    End Sub

    ''' <summary>
    ''' The hover handlers below all follow one pattern: MouseHover writes a localized text to
    ''' lblBatchStatus, and the matching MouseLeave clears it.
    ''' </summary>
    Private Sub cmdAddRow_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRow.MouseHover
        lblBatchStatus.Text = My.MySettings.Default.Item("BATCH_STATUS_ADD_ROW_" & My.Application.UIL).ToString
    End Sub

    Private Sub cmdAddRow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddRow.MouseLeave
        lblBatchStatus.Text = ""
    End Sub

    Private Sub cmdDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelRow.Click
        On Error Resume Next
        ' CurrentRow can be Nothing or the grid's uncommitted new row, and removing either throws;
        ' Resume Next ignores that, so the click then does nothing.
        grid.Rows.Remove(grid.CurrentRow)
    End Sub

    Private Sub cmdDelRow_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelRow.MouseHover
        lblBatchStatus.Text = My.MySettings.Default.Item("BATCH_STATUS_DEL_ROW_" & My.Application.UIL).ToString
    End Sub

    Private Sub cmdDelRow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelRow.MouseLeave
        lblBatchStatus.Text = ""
    End Sub

    Private Sub txtBatchPath_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatchPath.MouseHover
        ' The path box has its own hint key, separate from the browse button's key used below.
        lblBatchStatus.Text = My.MySettings.Default.Item("BATCH_STATUS_SEL_DIR_TO_" & My.Application.UIL).ToString
    End Sub

    Private Sub txtBatchPath_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBatchPath.MouseLeave
        lblBatchStatus.Text = ""
    End Sub

    Private Sub cmdBrowse_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.MouseHover
        lblBatchStatus.Text = My.MySettings.Default.Item("BATCH_STATUS_SEL_DIR_" & My.Application.UIL).ToString
    End Sub

    Private Sub cmdBrowse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.MouseLeave
        lblBatchStatus.Text = ""
    End Sub

    Private Sub cmdBatchPack_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBatchPack.MouseHover
        ' This hint is shown before a run; during the run the status display takes over.
        lblBatchStatus.Text = My.MySettings.Default.Item("BATCH_STATUS_START_PACK_" & My.Application.UIL).ToString
    End Sub

    Private Sub cmdBatchPack_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBatchPack.MouseLeave
        lblBatchStatus.Text = ""
    End Sub

    Private Sub cmdBatchClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBatchClose.MouseHover
        lblBatchStatus.Text = My.MySettings.Default.Item("BATCH_STATUS_CLOSE_WIN_" & My.Application.UIL).ToString
    End Sub

    Private Sub cmdBatchClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBatchClose.MouseLeave
        lblBatchStatus.Text = ""
    End Sub
End Class
