' Runs a workspace-packing wizard as a chain of numbered steps, all driven by one button click
' handler. The form fields `nStep` and `packager` carry state from one click to the next. The
' `My.Application` WOR_* paths carry the input, output and archive locations. A `Package` object
' reads the source workspace, saves a temporary copy, and is then driven through optional folder
' renaming, table-structure changes, packing, raster setup, finalizing, archiving with 7z.exe and
' logging. Steps that need user input show a panel and return, and the next click resumes at the
' stored step.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class frmWOR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each `If nStep = n` block is one step. When a step needs nothing from the user it sets the
    ''' next step number and falls straight into the next block. When it shows a panel it sets the
    ''' next step and exits, so the following click continues from that step.
    ''' </summary>
    Private Sub cmdPack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPack.Click
        Dim i As Short
        Dim j As Short
        Dim str_Folder_Name As String
' Outside the `On Error Resume Next` regions, any runtime error jumps to ShowError and leaves
' `nStep` at its last value. The next click therefore retries the step that failed.
On Error GoTo ShowError
        ' Step 1 checks that the source path, output folder and name are filled in. Each failed
        ' check keeps the wizard at step 1, so no folder or temp file is created until all three
        ' are present.
        If nStep = 1 Then
            If txtWORPath.Text = "" Then
                MsgBox(My.Settings.Item("MSG_CHOOSE_WOR_PATH_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
                nStep = 1
                Exit Sub
            End If
            If txtWorNew.Text = "" Then
                MsgBox(My.Settings.Item("MSG_CHOOSE_NEWWOR_PATH_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
                nStep = 1
                Exit Sub
            End If
            If txtName.Text = "" Then
                MsgBox(My.Settings.Item("MSG_CHOOSE_WOR_NAME_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
                nStep = 1
                Exit Sub
            End If
            ' Both listings are recursive. One file or folder at any depth is enough to ask for
            ' confirmation, and answering No stays at step 1. A missing output folder makes these
            ' calls raise an error, which goes to ShowError.
            Dim existingFolders As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileIO.FileSystem.GetDirectories(txtWorNew.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*")
            Dim existingFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileIO.FileSystem.GetFiles(txtWorNew.Text, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            If existingFolders.Count > 0 Or existingFiles.Count > 0 Then
                Dim q As Short = MsgBox(My.Settings.Item("MSG_FILES_EXISTS_" & My.Application.UIL).ToString, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                If q = vbNo Then
                    nStep = 1
                    Exit Sub
                End If
            End If
            ' These buttons are disabled while a run is in progress. Step 10 restarts the
            ' application when it ends.
            tbtnBatch.Enabled = False
            tbtnChangeLanguage.Enabled = False
            ' `<startup>\temp` becomes the output folder for archived packages, and it is the
            ' folder step 9 later empties.
            If Not Directory.Exists(Application.StartupPath & "\temp") Then
                Directory.CreateDirectory(Application.StartupPath & "\temp")
            End If
            ' `WOR_ARCHIVE_DIR` always stays the user's output folder, while `WOR_OUTPUT_DIR`
            ' moves to the temp folder for archived packages. Example: with output D:\Out and name
            ' Map, a plain package goes to D:\Out\Map.WOR. An archived one is built at
            ' <startup>\temp\Map.WOR and archived into D:\Out.
            My.Application.WOR_INPUT_PATH = txtWORPath.Text
            My.Application.WOR_NAME = txtName.Text
            My.Application.WOR_OUTPUT_DIR = txtWorNew.Text
            My.Application.WOR_ARCHIVE_DIR = txtWorNew.Text
            If optArchPackage.Checked Then
                My.Application.WOR_OUTPUT_DIR = Application.StartupPath & "\temp"
            End If
            My.Application.WOR_OUTPUT_PATH = My.Application.WOR_OUTPUT_DIR & "\" & My.Application.WOR_NAME & ".WOR"
            ' A fresh `Package` is created for each run, and the order of the next three calls
            ' matters. `CreateLayersArray` loads the source workspace, `SetLayerInfo` applies the
            ' selectable/editable choices, and `SaveTempWorkspace` writes temp.wor. The input path
            ' is then repointed to temp.wor, so every later step reads that copy rather than the
            ' user's file.
            packager = New Package
            Call packager.CreateLayersArray(My.Application.WOR_INPUT_PATH)
            Call packager.SetLayerInfo(chkSelectable.Checked, chkEditLayer.Checked)
            Call packager.SaveTempWorkspace(Application.StartupPath & "\temp.wor")
            My.Application.WOR_INPUT_PATH = Application.StartupPath & "\temp.wor"
            nStep = 2
        End If
        ' Step 2 handles only the tree option. With renaming, it collects map-window names and
        ' stops for the user. Without renaming, it calls `MapSaver` and goes on to step 4. With no
        ' tree option it skips straight to step 4.
        If nStep = 2 Then
            If chkTree.Checked Then
                If chkRenameDir.Checked Then
                    ' `ARR_WINDOW` holds three entries per window in its first dimension: entry 1
                    ' is used as the window name and entry 2 as its type. `Length` counts every
                    ' element, so dividing by 3 gives the window count. For example, 12 elements
                    ' give 4 windows.
                    Dim n As Short = packager.ARR_WINDOW.Length / 3
                    For i = 0 To n - 1
                        If packager.ARR_WINDOW(2, i) = Package.WinType.WIN_MAPPER Then
                            ' Every character that is not a letter, digit or underscore becomes an
                            ' underscore, so "Map 1/A" becomes "Map_1_A". `IgnoreCase` has no
                            ' effect on this pattern.
                            Dim mapFolderName As String = System.Text.RegularExpressions.Regex.Replace(packager.ARR_WINDOW(1, i).ToString, "[^\w]", "_", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            status.ShowStatus(My.Settings.Item("STATUS_SEARCH_MAP_WIN_" & My.Application.UIL).ToString & mapFolderName, False, 0)
                            ' Column 0 of grdDir keeps one row per distinct cleaned name. Titles
                            ' that clean to the same text, such as "Map 1" and "Map-1" (both
                            ' "Map_1"), share one row and therefore one folder. Column 1 is left
                            ' for the user's new name.
                            If grdDir.RowCount = 0 Then
                                grdDir.Rows.Add()
                                grdDir.Item(0, 0).Value = mapFolderName
                            Else
                                Dim found As Boolean = False
                                For j = 0 To grdDir.RowCount - 1
                                    If grdDir.Item(0, j).Value = mapFolderName Then
                                        found = True
                                        Exit For
                                    End If
                                Next j
                                If Not found Then
                                    grdDir.Rows.Add()
                                    grdDir.Item(0, grdDir.RowCount - 1).Value = mapFolderName
                                End If
                            End If
                        End If
                    Next i
                    ' The rename panel is shown and the handler returns; the next click enters
                    ' step 3 with the user's edits in grdDir.
                    frStep0.Visible = False
                    frStep2.Visible = False
                    frAddFields.Visible = False
                    frRenameDir.Visible = True
                    nStep = 3
                    status.Hide()
                    Exit Sub
                Else
                    packager.MapSaver()
                    nStep = 4
                End If
            Else
                nStep = 4
            End If
        End If
        ' `ARR_LAYERS_INFO` holds eight entries per layer, so `Length / 8` is the layer count.
        ' Entry 2 is compared with grdDir after the same character cleaning used in step 2, so a
        ' layer matches the row that its window produced.
        If nStep = 3 Then
            For i = 0 To (packager.ARR_LAYERS_INFO.Length / 8) - 1
                ' On Error Resume Next stays in effect to the end of this step: a blank new name
                ' fails its check and keeps the original name.
                On Error Resume Next
                For j = 0 To grdDir.RowCount - 1
                    If System.Text.RegularExpressions.Regex.Replace(packager.ARR_LAYERS_INFO(2, i).ToString, "[^\w]", "_", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = grdDir.Item(0, j).Value Then
                        ' On a match, a blank new name puts back the cleaned original, and
                        ' otherwise the text typed in column 1 is stored as it is.
                        If grdDir.Item(1, j).Value.ToString.Trim = "" Or grdDir.Item(1, j).Value.ToString.Trim = Nothing Then
                            packager.ARR_LAYERS_INFO(2, i) = grdDir.Item(0, j).Value
                        Else
                            packager.ARR_LAYERS_INFO(2, i) = grdDir.Item(1, j).Value
                        End If
                    End If
                Next j
            Next i
            ' One folder is created under the output folder for each grid row. The folder name is
            ' the new name if one was given, otherwise the original, cleaned again in either case.
            ' For example, "North zone" gives the folder North_zone. Folders that already exist
            ' are reused without a status message.
            For i = 0 To grdDir.RowCount - 1
                If grdDir.Item(1, i).Value.ToString.Trim = "" Then
                    str_Folder_Name = System.Text.RegularExpressions.Regex.Replace(grdDir.Item(0, i).Value.ToString, "[^\w]", "_", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                Else
                    str_Folder_Name = System.Text.RegularExpressions.Regex.Replace(grdDir.Item(1, i).Value.ToString, "[^\w]", "_", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                End If
                If Not Directory.Exists(My.Application.WOR_OUTPUT_DIR & "\" & str_Folder_Name) Then
                    Directory.CreateDirectory(My.Application.WOR_OUTPUT_DIR & "\" & str_Folder_Name)
                    status.ShowStatus(My.Settings.Item("STATUS_CREATE_DIR_" & My.Application.UIL).ToString & My.Application.WOR_OUTPUT_DIR & "\" & str_Folder_Name, False, 0)
                End If
            Next i
            nStep = 4
            ' This restores the jump to ShowError once the tolerant renaming block is done.
            On Error GoTo ShowError
        End If
        ' Step 4 builds the field grid and lists the base-table layers only when a structure
        ' change is chosen, then stops at step 5. Otherwise it skips to step 6.
        If nStep = 4 Then
            If chkStructure.Checked Then
                frStep0.Visible = False
                frStep2.Visible = False
                frRenameDir.Visible = False
                frAddFields.Visible = True
                ' The grid has five columns: name, type combo, size, index flag, and a hidden
                ' ColID. ColID is the value step 5 uses to name fields left blank.
                With grdFields
                    Dim clmn_tabNAME As New DataGridViewTextBoxColumn
                    clmn_tabNAME.Name = "Field"
                    clmn_tabNAME.HeaderText = My.Settings.Item("COL_TABLE_NAME_" & My.Application.UIL).ToString
                    clmn_tabNAME.Width = 180
                    clmn_tabNAME.SortMode = DataGridViewColumnSortMode.NotSortable
                    Dim clmn_tabTYPE As New DataGridViewComboBoxColumn
                    clmn_tabTYPE.Name = "Type"
                    clmn_tabTYPE.HeaderText = My.Settings.Item("COL_TABLE_TYPE_" & My.Application.UIL).ToString
                    clmn_tabTYPE.Width = 140
                    clmn_tabTYPE.SortMode = DataGridViewColumnSortMode.NotSortable
                    clmn_tabTYPE.AutoComplete = True

                    ' The type choices are localized strings from settings. The preset rows below
                    ' use the same settings keys, so their values match a combo item exactly.
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_CHAR_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_DECIMAL_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_INT_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_SMALLINT_" & My.Application.UIL).ToString)

                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_DATE_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_LOGICAL_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_GRAPHIC_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_FLOAT_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_TIME_" & My.Application.UIL).ToString)
                    clmn_tabTYPE.Items.Add(My.Settings.Item("COL_TYPE_DATETIME_" & My.Application.UIL).ToString)
                    Dim clmn_tabSIZE As New DataGridViewTextBoxColumn
                    clmn_tabSIZE.Name = "FieldSize"
                    clmn_tabSIZE.HeaderText = My.Settings.Item("COL_TABLE_SIZE_" & My.Application.UIL).ToString
                    clmn_tabSIZE.Width = 50
                    clmn_tabSIZE.SortMode = DataGridViewColumnSortMode.NotSortable
                    Dim clmn_tabINDEX As New DataGridViewCheckBoxColumn
                    clmn_tabINDEX.Name = "FieldIsIndexed"
                    clmn_tabINDEX.HeaderText = My.Settings.Item("COL_TABLE_INDEX_" & My.Application.UIL).ToString
                    clmn_tabINDEX.Width = 68
                    clmn_tabINDEX.SortMode = DataGridViewColumnSortMode.NotSortable
                    clmn_tabINDEX.Resizable = DataGridViewTriState.False
                    Dim clmn_colID As New DataGridViewTextBoxColumn
                    clmn_colID.Name = "ColID"
                    clmn_colID.HeaderText = My.Settings.Item("COL_TABLE_INDEX_" & My.Application.UIL).ToString
                    clmn_colID.Visible = False
                    clmn_colID.Width = 50
                    .Columns.Add(clmn_tabNAME)
                    .Columns.Add(clmn_tabTYPE)
                    .Columns.Add(clmn_tabSIZE)
                    .Columns.Add(clmn_tabINDEX)
                    .Columns.Add(clmn_colID)
                    ' Add-to-all mode hides per-table editing and pre-fills five fields with
                    ' ColIDs 1001 to 1005. The other mode shows the table grid and the ordering
                    ' and apply buttons instead, with no preset rows.
                    If optAddFieldsToAll.Checked Then
                        grdTableData.Visible = False
                        GroupBox13.Visible = True
                        GroupBox6.Visible = False
                        GroupBox5.Visible = False
                        GroupBox12.Height = 445
                        cmdUp.Visible = False
                        cmdDown.Visible = False
                        cmdApplyFields.Visible = False
                        .Rows.Add(5)
                        .Item("Field", 0).Value = "ID"
                        .Item("Field", 1).Value = "MapCode"
                        .Item("Field", 2).Value = "Label"
                        .Item("Field", 3).Value = "Text"
                        .Item("Field", 4).Value = "GeolCod"

                        .Item("Type", 0).Value = My.Settings.Item("COL_TYPE_INT_" & My.Application.UIL).ToString
                        .Item("Type", 1).Value = My.Settings.Item("COL_TYPE_INT_" & My.Application.UIL).ToString
                        .Item("Type", 2).Value = My.Settings.Item("COL_TYPE_CHAR_" & My.Application.UIL).ToString
                        .Item("Type", 3).Value = My.Settings.Item("COL_TYPE_CHAR_" & My.Application.UIL).ToString
                        .Item("Type", 4).Value = My.Settings.Item("COL_TYPE_INT_" & My.Application.UIL).ToString

                        .Item("FieldSize", 0).Value = ""
                        .Item("FieldSize", 1).Value = ""
                        .Item("FieldSize", 2).Value = "15"
                        .Item("FieldSize", 3).Value = "100"
                        .Item("FieldSize", 4).Value = ""

                        .Item("ColID", 0).Value = 1001
                        .Item("ColID", 1).Value = 1002
                        .Item("ColID", 2).Value = 1003
                        .Item("ColID", 3).Value = 1004
                        .Item("ColID", 4).Value = 1005
                    Else
                        grdTableData.Visible = True
                        GroupBox13.Visible = False
                        GroupBox6.Visible = True
                        GroupBox5.Visible = True
                        cmdUp.Visible = True
                        cmdDown.Visible = True
                        cmdApplyFields.Visible = True
                        GroupBox12.Height = 233
                    End If
                End With
                ' Only layers whose table type is `TAB_TYPE_BASE` are offered. In add-to-all mode
                ' they go to a checked list, all unchecked at first; otherwise they go to a plain
                ' list.
                For i = 0 To (packager.ARR_LAYERS_INFO.Length / 8) - 1
                    If packager.ARR_LAYERS_INFO(1, i) = Package.TableType.TAB_TYPE_BASE Then
                        If optAddFieldsToAll.Checked Then
                            Call lstToLayers.Items.Add(packager.ARR_LAYERS_INFO(0, i).ToString, False)
                        Else
                            Call lstLayers.Items.Add(packager.ARR_LAYERS_INFO(0, i).ToString)
                        End If
                    End If
                Next i
                nStep = 5
                Exit Sub
            Else
                nStep = 6
            End If
        End If

        ' Step 5 does work only in add-to-all mode, with errors ignored. A blank name or a lone
        ' "_" is replaced by "FIELD_" plus the row's ColID; for example, ColID 1003 gives
        ' FIELD_1003. The field set is then applied to each checked layer by its name.
        If nStep = 5 Then
            On Error Resume Next
            If optAddFieldsToAll.Checked Then
                For i = 0 To grdFields.RowCount - 1
                    If grdFields.Item(0, i).Value.ToString.Trim = "" Or grdFields.Item(0, i).Value.ToString = "_" Then
                        grdFields.Item(0, i).Value = "FIELD_" & grdFields.Item(4, i).Value.ToString
                    End If
                Next i
                For i = 0 To lstToLayers.Items.Count - 1
                    If lstToLayers.GetItemChecked(i) Then
                        packager.Apply_Change_Table_Structure_Ident(grdFields, lstToLayers.Items.Item(i).ToString)
                    End If
                Next i
            End If
            nStep = 6
            On Error GoTo ShowError
        End If
        ' Step 6 copies each packing option from its checkbox into a `PackSettings` value and
        ' packs in one call. With raster copy on, it prepares empty rasters, fills the raster grid
        ' and waits at step 7 for the user.
        If nStep = 6 Then
            frStep0.Visible = True
            frStep2.Visible = False
            frRenameDir.Visible = False
            frAddFields.Visible = False
            Dim optPack As Package.PackSettings
            optPack.RasterCopy = chkRasterCopy.Checked
            optPack.ClearEditable = chkEditLayer.Checked
            optPack.ClearSelectable = chkSelectable.Checked
            optPack.ChangeTableStructure = chkStructure.Checked
            optPack.CreateTreeMap = chkTree.Checked
            optPack.RenameDirectory = chkRenameDir.Checked
            optPack.CloseUnmapped = optCloseUnmapped.Checked
            optPack.FontCopy = chkFont.Checked
            optPack.PENCopy = chkPen.Checked
            optPack.OpenWOR = chkOpenWOR.Checked
            optPack.OpenWORFolder = chkOpenFolder.Checked
            optPack.OpenReport = chkOpenReport.Checked
            Call packager.PackingWOR(optPack)
            If chkRasterCopy.Checked Then
                Call packager.PrepCreateEmptyRaster()
                Call LoadRasterNameToGrid()
                nStep = 7
                Exit Sub
            Else
                nStep = 8
            End If
        End If
        ' Step 7 applies the raster settings the user entered in the grid. It is reached only when
        ' raster copy was chosen in step 6.
        If nStep = 7 Then
            frStep0.Visible = True
            frStep2.Visible = False
            frRenameDir.Visible = False
            frAddFields.Visible = False
            If chkRasterCopy.Checked Then
                Call SetRasterSettings()
                nStep = 8
            End If
        End If
        ' Step 8 finalizes the workspace. For an archived package it then shows the archive panel
        ' and waits at step 9; otherwise it goes straight to the final step.
        If nStep = 8 Then
            status.Hide()
            packager.FinalizeWOR()
            If optArchPackage.Checked Then
                frStep0.Visible = False
                frStep2.Visible = False
                frRenameDir.Visible = False
                frAddFields.Visible = False
                frZIP.Visible = True
                nStep = 9
                Exit Sub
            Else
                nStep = 10
            End If
        End If
        If nStep = 9 Then
            ' Both password boxes must match, even when no password is requested. On a mismatch
            ' the confirmation box is cleared and the wizard stays at step 9.
            If masktxt7Z_Password.Text <> masktxt7Z_CheckPassword.Text Then
                MsgBox(My.Settings.Item("MSG_PASS_DIFFERENT_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
                masktxt7Z_CheckPassword.Clear()
                masktxt7Z_CheckPassword.Focus()
                Exit Sub
            End If
            ' When no option is checked, the defaults are 7z at level 5. Because the checks run in
            ' order, a later checked option would override an earlier one.
            Dim i_type As String = "7z"
            Dim i_level As Short = 5
            Dim i_passwd As String = ""
            Dim archiveCMD As String = ""
            Dim archFileName As String = ""
            If opt7z.Checked Then
                i_type = "7z"
            End If
            If optZIP.Checked Then
                i_type = "zip"
            End If
            If optGZIP.Checked Then
                i_type = "gzip"
            End If
            If optBZIP2.Checked Then
                i_type = "bzip2"
            End If
            If optTAR.Checked Then
                i_type = "tar"
            End If
            'Сила сжатия
            If optFastest.Checked Then
                i_level = 1
            End If
            If optFast.Checked Then
                i_level = 3
            End If
            If optNormal.Checked Then
                i_level = 5
            End If
            If optMax.Checked Then
                i_level = 7
            End If
            If optUltra.Checked Then
                i_level = 9
            End If
            ' The archive type reaches 7z.exe only through the file extension, since no type
            ' switch is passed. Example for level 5 and name Map in D:\Out: ` -mx5 a
            ' "D:\Out\Map.7z" "<startup>\temp\*"`. The SFX branch always writes Map.exe using the
            ' 7z.sfx module.
            If optSFX.Checked Then
                archFileName = """" & My.Application.WOR_ARCHIVE_DIR & "\" & My.Application.WOR_NAME & ".exe" & """"
                archiveCMD = " -mx" & i_level & " -sfx7z.sfx a " & archFileName & " " & """" & My.Application.WOR_OUTPUT_DIR & "\*" & """"
            Else
                archFileName = """" & My.Application.WOR_ARCHIVE_DIR & "\" & My.Application.WOR_NAME & "." & i_type & """"
                archiveCMD = " -mx" & i_level & " a " & archFileName & " " & """" & My.Application.WOR_OUTPUT_DIR & "\*" & """"
            End If
            ' The `-p` switch is added only when the box is checked and the confirmed password has
            ' at least 4 characters. With fewer characters, no password switch is added.
            If chk7Z_SetPassword.Checked Then
                If masktxt7Z_CheckPassword.TextLength >= 4 Then
                    i_passwd = masktxt7Z_CheckPassword.Text
                    archiveCMD = archiveCMD & " -p" & Chr(34) & i_passwd & Chr(34)
                End If
            End If
            ' The executable is looked for in a 7z subfolder of the application's own directory.
            Call packager.RunProcess(My.Application.Info.DirectoryPath & "\7z\7z.exe" & archiveCMD, True)
            'Вставляем сюда очистку директории от Файлов и Папок
            If optArchPackage.Checked Then
                ' The temp output folder is listed after archiving, and errors are ignored while
                ' it is cleared.
                Dim clear_files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileIO.FileSystem.GetFiles(My.Application.WOR_OUTPUT_DIR, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Dim clear_folder As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileIO.FileSystem.GetDirectories(My.Application.WOR_OUTPUT_DIR, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*")
                On Error Resume Next
                status.prBar.Minimum = 0
                status.prBar.Maximum = clear_files.Count
                status.Show()
                For i = 0 To clear_files.Count - 1
                    ' `archFileName` carries quotes, so each path is quoted before comparing; this
                    ' keeps the archive itself if it was written into the folder being cleared.
                    ' Deleted files go to the Recycle Bin, and the progress bar advances one per
                    ' file.
                    If """" & clear_files(i).ToString & """" <> archFileName Then
                        FileIO.FileSystem.DeleteFile(clear_files(i).ToString, _
                        Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                        Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                        status.ShowStatus(My.Settings.Item("STATUS_DEL_TEMP_FILE_" & My.Application.UIL).ToString & clear_files(i).ToString, True, i + 1)
                    End If
                Next i
                status.prBar.Minimum = 0
                status.prBar.Maximum = clear_folder.Count
                status.prBar.Value = 0
                For i = 1 To clear_folder.Count - 1
                    status.ShowStatus(My.Settings.Item("STATUS_DEL_TEMP_DIR_" & My.Application.UIL).ToString & clear_folder.Item(i).ToString, True, i + 1)
                Next i
                status.Hide()
            End If
            nStep = 10
        End If
        ' Step 10 writes the log next to the application and reports the finish time using the
        ' general date-time format. It runs the chosen open actions, then records Restart = 1
        ' under the current user's key and restarts the application, which resets the wizard.
        If nStep = 10 Then
            packager.WriteLOG(Application.StartupPath)
            MsgBox(My.Settings.Item("MSG_FINISH_PACK_" & My.Application.UIL).ToString & Format(Now(), "G"), MsgBoxStyle.Information)
            ' An archived package leaves no workspace outside the archive to open.
            If chkOpenWOR.Checked And Not optArchPackage.Checked Then
                packager.ShowMI_WOR(My.Application.WOR_OUTPUT_PATH)
            End If
            If chkOpenFolder.Checked Then
                ' `WOR_ARCHIVE_DIR` is the user's output folder in both modes, so the folder
                ' opened is where the package or archive was written.
                packager.RunProcess("explorer.exe " & Chr(34) & My.Application.WOR_ARCHIVE_DIR & Chr(34), False)
            End If
            If chkOpenReport.Checked Then
                packager.RunProcess("notepad.exe " & Application.StartupPath & "\wor_pack.txt", False)
            End If
            nStep = 1
            packager = Nothing
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "Restart", 1)
            Application.Restart()
        End If
        ' This keeps the normal path from running into the error handler below.
        Exit Sub
ShowError:
        Call ShowError()
    End Sub
End Class
