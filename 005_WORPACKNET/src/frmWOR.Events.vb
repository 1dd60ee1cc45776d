Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports WOR_PACK_NET.Package
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class frmWOR
    Inherits System.Windows.Forms.Form

#Region "Choose file button event handler (PictureBox1_Click)"

    'Обробник події натискання на кнопку виору файлу (*.WOR)
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        On Error Resume Next

        With OpenFileDialog

            If FileIO.FileSystem.FileExists(txtWORPath.Text) Then
                If FileIO.FileSystem.GetFileInfo(txtWORPath.Text).Directory.Exists Then
                    ' A starting folder is set only when the box already holds an existing file.
                    ' Otherwise the dialog opens where it last was.
                    .InitialDirectory = FileIO.FileSystem.GetFileInfo(txtWORPath.Text).DirectoryName.ToString
                End If
            End If

            ' A missing settings key for the current UIL raises an error, which is skipped, so the
            ' previous title stays.
            .Title = My.Settings.Item("DLG_OPEN_WOR_" & My.Application.UIL).ToString
            .Filter = "MapInfo Workspace (*.WOR)|*.wor"
            .ShowReadOnly = False
            ' A cancelled dialog changes neither text box.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub

            'Заповнення полів елемементу форми "txt_wor_path"
            'Заповнення полів елемементу форми "txt_name" (name package)
            If .FileName <> "" Then

                txtWORPath.Text = .FileName
                ' This drops the last four characters, the ".wor" extension. For example,
                ' "city.wor" gives "city". A name shorter than four characters raises an error,
                ' which is skipped, so the old package name stays.
                txtName.Text = Strings.Left(FileIO.FileSystem.GetName(txtWORPath.Text), Len(FileIO.FileSystem.GetName(txtWORPath.Text)) - 4)
            End If
        End With
    End Sub
#End Region

#Region "Choose directory button event handler (PictureBox2_Click)"
    'обробник події натискання кнопки вибору директорії для запису результатів упаковки
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        On Error Resume Next

        With FolderBrowserDialog

            If My.Application.WOR_OUTPUT_DIR <> "" Then
                .SelectedPath = My.Application.WOR_OUTPUT_DIR
            End If

            .ShowNewFolderButton = True

            'Текст який буде відображатись в диалоговом вікні FolderBrowserDialog
            .Description = My.Settings.Item("DLG_SELECT_DIR_" & My.Application.UIL).ToString
            ' On cancel the box keeps what it holds.
            If .ShowDialog() = DialogResult.OK Then txtWorNew.Text = .SelectedPath 'Запис обраного каталогу у textbox
        End With
    End Sub
#End Region

#Region "Form event handlers. (frmWOR)"

    'Обробник подій форми frmWOR
    Private Sub frmWOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The wait cursor is cleared every time the form regains focus.
        Me.UseWaitCursor = False
    End Sub

    Private Sub chkTree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTree.CheckedChanged

        If chkTree.Checked = True Then
            ' GroupBox7 follows chkTree. The same flag goes to CreateRaster.
            GroupBox7.Enabled = True
        Else
            GroupBox7.Enabled = False
        End If
    End Sub

    Private Sub frmWOR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The FontCopier created in frmWOR_Load is released here.
        objFontCopy = Nothing
    End Sub

    Private Sub frmWOR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Визначення видимих елементів форми(інтерфейса) в залежності від обраної мови (у мене 3 варіанти локалізації)
        Dim msgErrMI As Int16

        'Процедура визначення установки MI Pitney Works
        If MI_Test() = False Then
            msgErrMI = MsgBox(My.Settings.Item("MSG_ERR_MI_" & My.Application.UIL).ToString & vbCrLf & My.Settings.Item("MSG_ERR_MI_QUE_" & My.Application.UIL).ToString, MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
            ' Yes carries on with the MI-dependent groups and batch mode disabled and valMI set to
            ' False. Any other answer ends the program at once.
            If msgErrMI = vbYes Then
                GroupBox8.Enabled = False
                GroupBox9.Enabled = False
                GroupBox10.Enabled = False
                tbtnBatch.Enabled = False
                valMI = False
            Else
                End
            End If
        End If

        'Установка font copy
        objFontCopy = New FontCopier

        'Показ в титулке назви і версії програми
        Me.Text = My.Application.Info.Title & " v" & My.Application.Info.Version.ToString & " - " & My.Application.Info.Trademark

        'START
        'Видалення файлу лог файлу програми
        If File.Exists(Application.StartupPath & "\wor_pack.txt") Then File.Delete(Application.StartupPath & "\wor_pack.txt")

        'Видалення всіх файлів в тимчасовій дериктрії, і самої дериктрії
        If Directory.Exists(Application.StartupPath & "\temp") Then
            ' This On Error Resume Next stays in force for the rest of frmWOR_Load, so any later
            ' failure here is skipped without a message.
            On Error Resume Next
            ' This removes the temp folder with everything in it. A locked file stops the delete,
            ' and the error is skipped.
            Directory.Delete(Application.StartupPath & "\temp", True)
        End If

        'Якщо відсутня папка 7z або файли 7z.dll, 7z.exe, 7z.sfx тоді пакування об`єкту в аерхів заборонено
        If (File.Exists(Application.StartupPath & "\7z" & "\7z.dll") = False) Or (File.Exists(Application.StartupPath & "\7z" & "\7z.exe") = False) Or (File.Exists(Application.StartupPath & "\7z" & "\7z.sfx") = False) Then optArchPackage.Enabled = False

        ToolTips.Active = True
        ToolTips.ShowAlways = True

        ' The in-memory log is cleared on every start, just after the old log file is deleted.
        My.Application.WOR_LOG_TEXT = ""
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "<-------- Start WOR_PACK_NET v2.4 -------->"
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "<-------- " & VB.Format(Now, "G") & " -------->"
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "ComputerName: " & My.Computer.Name
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "OSFullName: " & My.Computer.Info.OSFullName.ToString
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "OSPlatform: " & My.Computer.Info.OSPlatform.ToString
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "OSVersion: " & My.Computer.Info.OSVersion.ToString
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "PhysicalMemory - Total: " & My.Computer.Info.TotalPhysicalMemory.ToString & " Available: " & My.Computer.Info.AvailablePhysicalMemory.ToString
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "VirtualMemory - Total: " & My.Computer.Info.TotalVirtualMemory.ToString & " Available: " & My.Computer.Info.AvailableVirtualMemory.ToString
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "UserName: " & My.User.Name
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf & "<----------------------------------------->"

        nStep = 1

        If My.Application.WOR_INPUT_PATH <> "" Then
            txtWORPath.Text = My.Application.WOR_INPUT_PATH
        End If

        'Мінімізація форми
        If Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER" & "\Software\" & "WOR_PACK_NET", "Restart", 0) = 1 Then
            ' Registry.GetValue returns the default 0 when the key or value is absent, so the form
            ' starts minimized only when Restart is set to 1.
            Me.WindowState = FormWindowState.Minimized
        End If

        'Addin to Windows contetx menu new core frocess.
        ' From here on a failure is skipped, whether or not the temp folder was there.
        On Error Resume Next
        If (Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\worfile\shell\" & "Упакувати з допомогою WOR_PACK_NET" & "\command", "", "") = "") Or (Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\worfile\shell\" & "Упакувати з допомогою WOR_PACK_NET" & "\command", "", "") = Nothing) Then
            ' The shell verb is written only when its command is missing or empty. Writing under
            ' HKEY_CLASSES_ROOT usually needs elevated rights; a refused write is skipped silently
            ' because of the On Error Resume Next above. Explorer puts the clicked .wor path in
            ' place of %1; the quotes keep paths with spaces whole.
            Microsoft.Win32.Registry.SetValue("HKEY_CLASSES_ROOT\worfile\shell\" & "Упакувати з допомогою WOR_PACK_NET" & "\command", "", Chr(34) & Application.StartupPath & "\WOR_PACK_NET.exe" & Chr(34) & " /input=" & Chr(34) & "%1" & Chr(34))
        End If

        My.Application.WOR_FILE_TEXT = ""
        'Установка початкових настройок
        Me.Width = 703
        Me.Height = 585
        ' The minimum size equals the start size, so the form can grow but never shrink below the
        ' layout set up here.
        Me.MinimumSize = New System.Drawing.Size(703, 585)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' All step panels share the same bounds, so each step is shown by changing which panel is
        ' visible, not by moving panels.
        frStep0.Visible = True
        frStep0.Width = 690
        frStep0.Height = 466
        frStep0.Top = 25
        frStep0.Left = 3
        frStep2.Visible = False
        frStep2.Width = 690
        frStep2.Height = 466
        frStep2.Top = 25
        frStep2.Left = 3
        frRenameDir.Visible = False
        frRenameDir.Width = 690
        frRenameDir.Height = 466
        frRenameDir.Top = 25
        frRenameDir.Left = 3
        frAddFields.Visible = False
        frAddFields.Width = 690
        frAddFields.Height = 466
        frAddFields.Top = 25
        frAddFields.Left = 3
        frZIP.Visible = False
        frZIP.Width = 690
        frZIP.Height = 466
        frZIP.Top = 25
        frZIP.Left = 3

        tbtnChangeLanguage.ToolTipText = My.Settings.Item("TBTN_CHANGE_LANG_" & My.Application.UIL).ToString
        tbtnBatch.ToolTipText = My.Settings.Item("TBTN_BATCH_" & My.Application.UIL).ToString
        tbtnMail.ToolTipText = My.Settings.Item("TBTN_MAIL_" & My.Application.UIL).ToString
        tbtnExit.ToolTipText = My.Settings.Item("TBTN_EXIT_" & My.Application.UIL).ToString
        cmnuOpenInNewWindow.Text = My.Settings.Item("CMNU_OPEN_NEW_WIN_" & My.Application.UIL).ToString
        cmnuExport.Text = My.Settings.Item("CMNU_EXPORT_" & My.Application.UIL).ToString

    End Sub

    Private Sub frStep2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles frStep2.VisibleChanged
        'При першому включені елементу форми "frStep2" зкидується поведения, дані і оновлюється його контекст для елементу "dGrid" 
        If frStep2.Visible Then
            dGrid.Refresh()
            ' Columns 5, 6 and 7 are addressed by number elsewhere as colCopy, colLow and
            ' colEmpty, so the grid needs at least eight columns.
            dGrid.ColumnCount = 8
        End If
    End Sub

    'Обробник подвійного натискання на назві сирця в елементі форми dGrid
    Private Sub dGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dGrid.CellDoubleClick
        'При подвоєному натисканні на першому стовпці і будь якій рядку, посиланні на ім`я сирця, запускається процедура перегляду сирця в OC Windows
        On Error Resume Next
        ' Explorer opens the raster path with its default program. Failures are skipped.
        Call packager.RunProcess("explorer.exe " & dGrid.Item(0, e.RowIndex).Value.ToString, False)
    End Sub

    'Обробник події на мишу при наведені на перші 4 стовпця елементу dGrid
    Private Sub dGrid_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dGrid.CellMouseEnter
        'При наведені на 1-й стовпець для кожного стовпця і рядка dGrid, при цьому буде спливаюча підказка з ім`ям проекції, курсор міняється на курсор чі руки
        On Error Resume Next
        Select Case e.ColumnIndex
            Case 0
                ' The hand cursor on column 0 marks the double-click preview.
                dGrid.Cursor = Cursors.Hand
                dGrid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = My.Settings.Item("TIP_RASTER_PREVIEW_" & My.Application.UIL).ToString
            Case 5
                dGrid.Cursor = Cursors.Default
                dGrid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = My.Settings.Item("TIP_RASTER_COPY_" & My.Application.UIL).ToString
            Case 6
                dGrid.Cursor = Cursors.Default
                dGrid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = My.Settings.Item("TIP_RASTER_LOWCOPY_" & My.Application.UIL).ToString
            Case 7
                dGrid.Cursor = Cursors.Default
                dGrid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = My.Settings.Item("TIP_RASTER_EMPTY_" & My.Application.UIL).ToString
            Case 1, 3, 4
                dGrid.Cursor = Cursors.Default
                lblStatus.Text = ""
            Case Else
                dGrid.Cursor = Cursors.Default
                lblStatus.Text = ""
        End Select
    End Sub

    'Обробник події на мишу при відведені
    Private Sub dGrid_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dGrid.CellMouseLeave
        dGrid.Cursor = Cursors.Default
        lblStatus.Text = ""
    End Sub

    'Обробник подій на клік по різним стовпцям елементу "dGrid" (сирці, які для яких треба зкопіювати як є, з пониженим заповненням, створити пустографи).
    Private Sub dGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dGrid.CellValueChanged
        Dim rasterCopyCell As System.Windows.Forms.DataGridViewCheckBoxCell
        Dim rasterCopyLow As System.Windows.Forms.DataGridViewCheckBoxCell
        Dim rasterEmpty As System.Windows.Forms.DataGridViewCheckBoxCell

        'При кліку на елемент dGrid.Item(5, e.RowIndex) відповідному стовпцю colCopy
        If dGrid.Columns.Item(e.ColumnIndex).Name = "colCopy" Then
            ' Ticking one of the three raster modes locks the other two in that row, and unticking
            ' unlocks them. This keeps at most one mode chosen per row.
            rasterCopyCell = dGrid.Rows(e.RowIndex).Cells.Item("colCopy")
            If rasterCopyCell.Value = True Then
                dGrid.Item(6, e.RowIndex).ReadOnly = True
                dGrid.Item(7, e.RowIndex).ReadOnly = True
                dGrid.Invalidate()
            Else
                dGrid.Item(6, e.RowIndex).ReadOnly = False
                dGrid.Item(7, e.RowIndex).ReadOnly = False
                dGrid.Invalidate()
            End If
        End If

        'При кліку на елемент dGrid.Item(6, e.RowIndex)
        If dGrid.Columns.Item(e.ColumnIndex).Name = "colLow" Then
            rasterCopyLow = dGrid.Rows(e.RowIndex).Cells.Item("colLow")
            If rasterCopyLow.Value = True Then
                dGrid.Item(5, e.RowIndex).ReadOnly = True
                dGrid.Item(7, e.RowIndex).ReadOnly = True
                dGrid.Invalidate()
            Else
                dGrid.Item(5, e.RowIndex).ReadOnly = False
                dGrid.Item(7, e.RowIndex).ReadOnly = False
                dGrid.Invalidate()
            End If
        End If

        'При кліку на елемент dGrid.Item(7, e.RowIndex)
        If dGrid.Columns.Item(e.ColumnIndex).Name = "colEmpty" Then
            rasterEmpty = dGrid.Rows(e.RowIndex).Cells.Item("colEmpty")
            If rasterEmpty.Value = True Then
                dGrid.Item(5, e.RowIndex).ReadOnly = True
                dGrid.Item(6, e.RowIndex).ReadOnly = True
                dGrid.Invalidate()
            Else
                dGrid.Item(5, e.RowIndex).ReadOnly = False
                dGrid.Item(6, e.RowIndex).ReadOnly = False
                dGrid.Invalidate()
            End If
        End If
    End Sub

    'Обробник при кліку на пошту автора програми
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.LinkClicked, tbtnMail.Click
        On Error GoTo Err
        ' If no mail handler is registered, Process.Start fails and a message is shown instead.
        Process.Start("mailto:author@mail.example")
        Exit Sub
Err:    MsgBox(My.Settings.Item("ERR_MAIL_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
    End Sub

    'Процедура показування назви основних а сирців в диалоговму вікні
    Private Sub grdDir_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDir.CellDoubleClick
        On Error Resume Next
        If e.ColumnIndex = 0 Then
            ' ARR_LAYERS_INFO is read as eight fields per layer, so Length / 8 - 1 is the last
            ' layer index. For example, 40 elements give i = 0 to 4. The loop variable is Int16,
            ' which caps it at 32767 layers.
            For i As Int16 = 0 To packager.ARR_LAYERS_INFO.Length / 8 - 1
                ' Field 2 is matched after every non-word character becomes "_". For example, "My
                ' Map-1" becomes "My_Map_1". This has to match how the grdDir names were produced.
                ' Field 0 is the layer name that gets listed.
                If Regex.Replace(packager.ARR_LAYERS_INFO(2, i), "[^\w]", "_", RegexOptions.IgnoreCase) = grdDir.Item(0, e.RowIndex).Value Then
                    frmLayersList.lstLayers.Items.Add(packager.ARR_LAYERS_INFO(0, i).ToString)
                End If
            Next
            frmLayersList.ShowDialog()
        End If
    End Sub

    'Обробник події на мишу при наведені на 1 стовпець елементу "grdDir"
    Private Sub grdDir_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDir.CellMouseEnter
        'При наведені на 1-й стовпець для кожного стовпця і рядка grdDir, при цьому буде спливаюча підказка з назвою які сирців
        On Error Resume Next
        If e.ColumnIndex = 0 Then
            grdDir.Cursor = Cursors.Hand
            grdDir.Item(e.ColumnIndex, e.RowIndex).ToolTipText = My.Settings.Item("TIP_SHOW_LAYERS_" & My.Application.UIL).ToString   'подсказка при наведении на первый столбец
        Else
            grdDir.Cursor = Cursors.Default
            grdDir.Item(e.ColumnIndex, e.RowIndex).ToolTipText = My.Settings.Item("TIP_ENTER_MAP_NAME_" & My.Application.UIL).ToString  'подсказка при наведении на второй столбец
        End If
    End Sub
    'Обробник події на мишу при відведені
    Private Sub grdDir_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDir.CellMouseLeave
        grdDir.Cursor = Cursors.Default
        lblStatus.Text = ""
    End Sub

    'Обробник події на кліку на кнопки виіру сирців, для встановлення позначок, або зняття позначок для упакуваннян сирців, які знаходяться в елемені форми lstToLayers
    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        'При кліки на кнопку виіру сирців програма встановлює для всіх сирців елементу lstToLayers посилання на упаковку
        On Error Resume Next
        For i As Int16 = 0 To lstToLayers.Items.Count - 1
            lstToLayers.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub cmdUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnselectAll.Click
        'При кліки на кнопку виіру сирців програма знімає для всіх сирців елементу lstToLayers з позначок посилання на упаковку
        On Error Resume Next
        For i As Int16 = 0 To lstToLayers.Items.Count - 1
            lstToLayers.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub chk7Z_SetPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk7Z_SetPassword.CheckedChanged
        'Обробник встановлення/зняття паролю для на упакованого ZIP фалу
        If chk7Z_SetPassword.Checked = False Then
            fr7zPass.Enabled = False
        Else
            fr7zPass.Enabled = True
        End If
    End Sub
    Private Sub masktxt7Z_Password_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles masktxt7Z_Password.Leave
        'Перевірка достатності установленого паролю (длина паролю не менше або рівне 4 символам)
        If masktxt7Z_Password.TextLength < 4 Then
            ' A password under four characters only gets a warning. The confirm box stays as it
            ' was and focus is not sent back.
            MsgBox(My.Settings.Item("MSG_PASS_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' The confirm box becomes usable only after a password of at least four characters.
            masktxt7Z_CheckPassword.Enabled = True
        End If
    End Sub
    Private Sub masktxt7Z_CheckPassword_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles masktxt7Z_CheckPassword.Leave
        'Перевірка співпадіння установленого паролю з значенням поля для повтору пароля
        If masktxt7Z_CheckPassword.TextLength = 0 Then Exit Sub
        ' An empty confirm box is skipped above. A mismatch clears the confirm box and returns
        ' focus to it.
        If masktxt7Z_Password.Text <> masktxt7Z_CheckPassword.Text Then
            MsgBox(My.Settings.Item("MSG_PASS_DIFFERENT_" & My.Application.UIL).ToString, MsgBoxStyle.Exclamation)
            masktxt7Z_CheckPassword.Clear()
            masktxt7Z_CheckPassword.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub optArchPackage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArchPackage.CheckedChanged
        On Error Resume Next
        'Поведінка елементів форми при обраній опції "EnableArchPackage" на вкладці "Step_ZIP"

        If optArchPackage.Checked = True Then
            'При обраній опції до елементів (із заданими Нами іменами для ідентифікації) присвоюються нові назви
            Label2.Text = My.Settings.Item("LBL_NEW_ARCH_PATH_" & My.Application.UIL).ToString
            Label3.Text = My.Settings.Item("LBL_ARCH_NAME_" & My.Application.UIL).ToString
            ' In archive mode the open-after options are cleared and locked. Standard mode unlocks
            ' them, but they stay unchecked.
            chkOpenWOR.Enabled = False
            chkOpenFolder.Enabled = False
            chkOpenWOR.Checked = False
            chkOpenFolder.Checked = False
        Else
            'При знятій опції до елементів (із заданими Нами іменами для ідентифікації) присвоюються нові назви
            Label2.Text = My.Settings.Item("LBL_NEW_WOR_PATH_" & My.Application.UIL).ToString
            Label3.Text = My.Settings.Item("LBL_WOR_NAME_" & My.Application.UIL).ToString
        End If
    End Sub
    Private Sub optStandartPackage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStandartPackage.CheckedChanged
        'Поведінка елементів форми при обраній опції "EnableArchPackage" на вкладці "Step_ZIP"
        On Error Resume Next
        If optStandartPackage.Checked = False Then
            'При знятій опції до елементів (із заданими Нами іменами для ідентифікації) присвоюються нові назви
            Label2.Text = My.Settings.Item("LBL_NEW_ARCH_PATH_" & My.Application.UIL).ToString
            Label3.Text = My.Settings.Item("LBL_ARCH_NAME_" & My.Application.UIL).ToString
        Else
            'При обраній опції до елементів (із заданими Нами іменами для ідентифікації) присвоюються нові назви
            Label2.Text = My.Settings.Item("LBL_NEW_WOR_PATH_" & My.Application.UIL).ToString
            Label3.Text = My.Settings.Item("LBL_WOR_NAME_" & My.Application.UIL).ToString
            ' Both option handlers fire on a switch, so the labels are set twice, to the same
            ' text.
            chkOpenWOR.Enabled = True
            chkOpenFolder.Enabled = True
            chkOpenWOR.Checked = False
            chkOpenFolder.Checked = False
        End If
    End Sub

    Private Sub SetRasterSettings()
        ' Any error on a row is skipped, so that row keeps whatever mode ARR_RASTER already held.
        ' CreateRaster below still runs.
        On Error Resume Next
        'Процедура оброблення результатів установки з якими сирцями що робити (просто скопіювати, скопіювати з пониженою швидкістю, создати пустограф). Результати програма записує в масив ARR_RASTER.

        Dim rasterCopyCell As System.Windows.Forms.DataGridViewCheckBoxCell
        Dim rasterCopyLow As System.Windows.Forms.DataGridViewCheckBoxCell
        Dim rasterEmpty As System.Windows.Forms.DataGridViewCheckBoxCell

        For i As Int32 = 0 To dGrid.RowCount - 1
            rasterCopyCell = dGrid.Rows(i).Cells.Item("colCopy")
            rasterCopyLow = dGrid.Rows(i).Cells.Item("colLow")
            rasterEmpty = dGrid.Rows(i).Cells.Item("colEmpty")


            ' The three checks run in this order and each overwrites the last. If more than one
            ' box is ticked, Empty wins over Low, and Low wins over Copy. Grid row i is written
            ' straight to ARR_RASTER(1, i).
            If rasterCopyCell.Value = True Then
                packager.ARR_RASTER(1, i) = Package.RasterCopy.RASTER_COPY
            End If

            If rasterCopyLow.Value = True Then
                packager.ARR_RASTER(1, i) = Package.RasterCopy.RASTER_LOW_COPY
            End If

            If rasterEmpty.Value = True Then
                packager.ARR_RASTER(1, i) = Package.RasterCopy.RASTER_COPY_EMPTY
            End If
            ' With Option Strict Off, a cell whose Value is still Nothing compares equal to False.
            ' So an untouched row counts as unchecked and gets RASTER_NOCOPY.
            If (rasterCopyCell.Value = False) And (rasterCopyLow.Value = False) And (rasterEmpty.Value = False) Then
                packager.ARR_RASTER(1, i) = Package.RasterCopy.RASTER_NOCOPY
            End If
        Next

        'Запуск процедури аналіза сирців прив`язки
        packager.CreateRaster(chkTree.Checked)
    End Sub

#End Region

#Region "Additional procedure on forms (LoadRasterNameToGrid, ShowError)"

    Private Sub LoadRasterNameToGrid()
        'Завантаження в елемент форми dGrid імен проекції
        On Error Resume Next
        ' t counts only the rows added here and indexes each new row. This assumes dGrid starts
        ' with no rows.
        Dim t As Int16 = 0
        frStep0.Visible = False
        frStep2.Visible = True
        ' ARR_RASTER holds two slots per raster: index 0 is the name, index 1 is the mode. Length
        ' / 2 - 1 is the last raster index. For example, 6 elements give k = 0 to 2.
        For k As Int16 = 0 To packager.ARR_RASTER.Length / 2 - 1
            ' Against a string, Nothing also equals "", so both unset and empty names are left out
            ' of the grid.
            If packager.ARR_RASTER(0, k) <> Nothing Then
                dGrid.Rows.Add()
                dGrid.Item(0, t).Value = packager.ARR_RASTER(0, k).ToString
                dGrid.Item(0, t).ToolTipText = My.Settings.Item("TIP_RASTER_PREVIEW_" & My.Application.UIL).ToString
                ' Columns 1 to 4 (width, height, DPI, pixel format) are the RasterPropertiesFlags.
                For p As Int16 = 1 To 4
                    dGrid.Item(p, t).Value = packager.GetRasterProp(packager.ARR_RASTER(0, k).ToString, p)
                Next
                t = t + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' This reads the current Err object, so it has to be called before Err is cleared by another
    ''' On Error, Resume or Err.Clear. The message is shown before the line is added to the log.
    ''' </summary>
    Private Sub ShowError()
        'При помилці відкривається повідомленя з назвою і номером помилки.
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical)
        My.Application.WOR_LOG_TEXT = My.Application.WOR_LOG_TEXT & vbCrLf _
            & "Error " & Err.Number & ": " & Err.Description & ", " & VB.Format(Now, "G")
    End Sub

#End Region

End Class
