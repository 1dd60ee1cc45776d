''' <summary>
''' Edits a table of brush definitions in grid grdColor and stores them in an INI file, one BRUSH_n
''' section per row plus a GENERAL section holding the row count. Cells are addressed by fixed
''' column numbers: 1 name, 2 pattern image, 3-5 foreground RGB, 6 background flag, 7-9 background
''' RGB, 10 description, 11 sample preview and 12 pattern ID. ReadFromFile sets bOpen while it fills
''' the grid, so CellValueChanged skips its checks, and then RePaintSample rebuilds every preview.
''' While bOpen is clear, each edit in columns 2-9 is clamped to 0-255 and that row's preview is
''' redrawn. Double-clicking the pattern image opens frmImg below the cell, and the form's Load
''' event fills frmImg's grid with the pattern images beforehand.
''' </summary>
Public Class frmMakeBrush
    ''' <summary>
    ''' An empty string means no file has been chosen yet, so Save asks for a name. New resets it to
    ''' that state.
    ''' </summary>
    Dim sFile As String = "" 'Назва відкритого файлу
    ''' <summary>
    ''' Set to the double-clicked row just before frmImg opens. Because it is Public, other forms
    ''' can read it.
    ''' </summary>
    Public RowID As Short 'Мінлива для передачі ролі
    ''' <summary>
    ''' True while ReadFromFile fills the grid and while the error branch of CellValueChanged resets
    ''' cells. The handler returns at once while it is set.
    ''' </summary>
    Dim bOpen As Boolean ' Якщо = true то сигналізує про зчитування файлу.

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Adding a row raises RowsAdded, which fills in the row's default values.
        grdColor.Rows.Add()
    End Sub

    ''' <summary>
    ''' Writes to sFile, so the caller must set it first. Grid row id is written as section
    ''' BRUSH_(id+1), so row 0 becomes BRUSH_1, which matches ReadFromFile's loop from 1 to Count.
    ''' Columns 2 and 11 hold images and are not written, and the pattern ID is passed through
    ''' MI_Brush.GetPattern, which ReadFromFile reverses with GetID.
    ''' </summary>
    Private Sub SaveTO()
        If grdColor.RowCount > 0 Then
            IniFile.writeINI(sFile, "GENERAL", "Count", CStr(grdColor.RowCount))


            For id As Short = 0 To grdColor.RowCount - 1
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Name", grdColor.Item(1, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Pattern", MI_Brush.GetPattern(grdColor.Item(12, id).Value))
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "R", grdColor.Item(3, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "G", grdColor.Item(4, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "B", grdColor.Item(5, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Back", grdColor.Item(6, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Back_R", grdColor.Item(7, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Back_G", grdColor.Item(8, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Back_B", grdColor.Item(9, id).Value)
                IniFile.writeINI(sFile, "BRUSH_" & (id + 1), "Desc", grdColor.Item(10, id).Value)
            Next id
        Else
            IniFile.writeINI(sFile, "GENERAL", "Count", "0")
        End If
    End Sub
        
    ''' <summary>
    ''' With On Error, any failure here is silently ignored, for example a cell in columns 3-5 that
    ''' cannot convert to Integer. Only column 0 acts: it opens dlgColor preset to the row's
    ''' foreground colour.
    ''' </summary>
    Private Sub grdColor_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdColor.CellContentClick
        'Кнопку можна натиснути тільки в колонці ID = 0 !!!
        On Error GoTo P
        If e.ColumnIndex = 0 Then 'Торкнулись(кліком) кнопки вибору(виклик діалогу з кольорами)
            Dim R, G, B As Integer
            R = grdColor.Item(3, e.RowIndex).Value
            G = grdColor.Item(4, e.RowIndex).Value
            B = grdColor.Item(5, e.RowIndex).Value

            With dlgColor
                .Color = Color.FromArgb(255, R, G, B)
                .ShowDialog()
                ' The ShowDialog result is not checked, and the dialog keeps its preset colour on
                ' cancel, so cancelling writes the same R, G and B back.
                If Not .Color.IsEmpty Then
                    Dim NewClr As Color 'Основний колір у системі програми
                    NewClr = .Color
                    ' Each of these writes raises CellValueChanged for a column between 2 and 9,
                    ' which clamps the value and rebuilds the preview in column 11.
                    grdColor.Item(3, e.RowIndex).Value = NewClr.R.ToString
                    grdColor.Item(4, e.RowIndex).Value = NewClr.G.ToString
                    grdColor.Item(5, e.RowIndex).Value = NewClr.B.ToString
                    grdColor.Item(11, e.RowIndex).Style.BackColor = NewClr
                Else
                    Exit Sub
                End If
            End With
        End If
        Exit Sub
P:
    End Sub

    Private Sub grdColor_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdColor.CellDoubleClick
        If e.ColumnIndex = 2 Then
            frmImg.StartPosition = FormStartPosition.Manual
            ' The picker is placed just under the clicked cell, offset by fixed pixels from the
            ' form's location. With the form at Y = 100 and the cell bottom at 40, Top becomes
            ' 198.
            frmImg.Top = Me.Location.Y + grdColor.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Bottom + 58
            frmImg.Left = Me.Location.X + grdColor.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Left + 3
            RowID = e.RowIndex
            frmImg.ShowDialog()
        End If
    End Sub

    Private Sub grdColor_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdColor.CellEnter
        ' BeginEdit(True) selects the whole cell text, so typing replaces the old value instead of
        ' adding to it.
        grdColor.BeginEdit(True)
    End Sub

    Private Sub grdColor_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdColor.CellValueChanged
        'Перевірка введених даних
        On Error GoTo P
        If bOpen = True Then Exit Sub
        If grdColor.RowCount > 0 Then
            ' The Short locals force each cell value through a conversion. Text that cannot
            ' convert sends control to P.
            Dim R, G, B, R_b, G_b, B_b As Short
            Dim bBack As Boolean
            R = grdColor.Item(3, e.RowIndex).Value
            G = grdColor.Item(4, e.RowIndex).Value
            B = grdColor.Item(5, e.RowIndex).Value
            R_b = grdColor.Item(7, e.RowIndex).Value
            G_b = grdColor.Item(8, e.RowIndex).Value
            B_b = grdColor.Item(9, e.RowIndex).Value
            bBack = grdColor.Item(6, e.RowIndex).Value


            ' Only columns 2 through 9 start the checks. Edits to the name, description, sample or
            ' pattern ID columns change nothing else.
            If e.ColumnIndex > 1 And e.ColumnIndex < 10 Then
                ' The background flag only locks or unlocks columns 7-9. The stored background
                ' values are kept either way.
                If bBack = True Then
                    grdColor.Item(7, e.RowIndex).ReadOnly = False
                    grdColor.Item(8, e.RowIndex).ReadOnly = False
                    grdColor.Item(9, e.RowIndex).ReadOnly = False
                Else
                    grdColor.Item(7, e.RowIndex).ReadOnly = True
                    grdColor.Item(8, e.RowIndex).ReadOnly = True
                    grdColor.Item(9, e.RowIndex).ReadOnly = True
                End If

                ' ChangeValue raises CellValueChanged again, and that nested call reads the
                ' clamped value and passes. For example, if R is typed as 300, the cell becomes
                ' "255", the nested call draws the preview, and this call continues with R = 255
                ' and draws it again.
                If R > 255 Then
                    R = 255 : ChangeValue(3, e.RowIndex, 255)
                End If
                If R < 0 Then
                    R = 0 : ChangeValue(3, e.RowIndex, 0)
                End If

                If G > 255 Then
                    G = 255 : ChangeValue(4, e.RowIndex, 255)
                End If
                If G < 0 Then
                    G = 0 : ChangeValue(4, e.RowIndex, 0)
                End If

                If B > 255 Then
                    B = 255 : ChangeValue(5, e.RowIndex, 255)
                End If
                If B < 0 Then
                    B = 0 : ChangeValue(5, e.RowIndex, 0)
                End If

                If R_b > 255 Then
                    R_b = 255 : ChangeValue(7, e.RowIndex, 255)
                End If
                If R_b < 0 Then
                    R_b = 0 : ChangeValue(7, e.RowIndex, 0)
                End If

                If G_b > 255 Then
                    G_b = 255 : ChangeValue(8, e.RowIndex, 255)
                End If
                If G_b < 0 Then
                    G_b = 0 : ChangeValue(8, e.RowIndex, 0)
                End If

                If B_b > 255 Then
                    B_b = 255 : ChangeValue(9, e.RowIndex, 255)
                End If
                If B_b < 0 Then
                    B_b = 0 : ChangeValue(9, e.RowIndex, 0)
                End If

                'Друк на колонку 11 (попереднє приставлення)
                Dim PatternID As String = grdColor.Item(12, e.RowIndex).Value
                ' An empty pattern falls back to "10", the same default that RowsAdded gives a new
                ' row.
                If PatternID = Nothing Then PatternID = "10"
                If bBack Then
                    grdColor.Item(11, e.RowIndex).Value = MI_Brush.MakeSample(PatternID, R, G, B, True, R_b, G_b, B_b)
                Else
                    ' Without a background, the sample gets white (255, 255, 255) in place of the
                    ' stored background values.
                    grdColor.Item(11, e.RowIndex).Value = MI_Brush.MakeSample(PatternID, R, G, B, False, 255, 255, 255)
                End If

            End If
        End If
        Exit Sub
' A value that cannot convert, such as text or a number past the Short range (above 32767), lands
' here. All six colour cells of the row are set to 0, then the sub resumes after the failing
' statement. Mono raises CellValueChanged again even for an unchanged value, so bOpen keeps these
' writes from coming back into this handler.
P:
        bOpen = True
        grdColor.Item(3, e.RowIndex).Value = "0"
        grdColor.Item(4, e.RowIndex).Value = "0"
        grdColor.Item(5, e.RowIndex).Value = "0"
        grdColor.Item(7, e.RowIndex).Value = "0"
        grdColor.Item(8, e.RowIndex).Value = "0"
        grdColor.Item(9, e.RowIndex).Value = "0"
        bOpen = False
        Resume Next
    End Sub

    ''' <summary>
    ''' Rebuilds the column 11 preview of every row from its colour cells and pattern ID. The
    ''' progress bar's Maximum is not set here, so it keeps the count that ReadFromFile set.
    ''' </summary>
    Private Sub RePaintSample()
        Dim Rc As Short = grdColor.RowCount
        prBar.Visible = True
        prBar.Value = 0
        ' With zero rows the loop does not run and only the status text changes.
        For i As Short = 0 To Rc - 1
            Dim R, G, B, R_b, G_b, B_b As Short
            Dim bBack As Boolean
            Dim PatternID As String
            R = grdColor.Item(3, i).Value
            G = grdColor.Item(4, i).Value
            B = grdColor.Item(5, i).Value
            R_b = grdColor.Item(7, i).Value
            G_b = grdColor.Item(8, i).Value
            B_b = grdColor.Item(9, i).Value
            bBack = grdColor.Item(6, i).Value
            PatternID = grdColor.Item(12, i).Value
            'Друк на колонку 11 (попереднє приставлення)
            If bBack Then
                grdColor.Item(11, i).Value = MI_Brush.MakeSample(PatternID, R, G, B, True, R_b, G_b, B_b)
            Else
                grdColor.Item(11, i).Value = MI_Brush.MakeSample(PatternID, R, G, B, False, 255, 255, 255)
            End If
            prBar.Value = i
            ' The counter is zero-based, so the first of three rows shows as "0 із 3".
            lblStatus.Text = "Перемальовую зразок " & i & " із " & Rc
            ' Lets the window repaint the progress and status during a long loop. It also lets
            ' other queued events run in the meantime.
            Application.DoEvents()
        Next
        lblStatus.Text = "Готово!"
        prBar.Visible = False


    End Sub

    ''' <summary>
    ''' Inside this sub the parameter RowID hides the form field of the same name. The value is
    ''' stored as text like the other colour cells, and the write raises CellValueChanged.
    ''' </summary>
    Private Sub ChangeValue(ByVal ColID As Short, ByVal RowID As Short, ByVal Value As Short)
        grdColor.Item(ColID, RowID).Value = CStr(Value)
    End Sub

    Private Sub grdColor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdColor.MouseHover
        lblStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Only the row at e.RowIndex is initialised. These writes happen while bOpen may be False, so
    ''' CellValueChanged runs on them as well.
    ''' </summary>
    Private Sub grdColor_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles grdColor.RowsAdded
        'При додаванні строки присвоюємо їй значення по замовчуванню
        'Номер колонки в коді повинен відповідати відповідному номеру в дизайні форми.
        'Всі зчитані значення присвоюватись не повинні, тільки ті, що не мають явного значення!
        grdColor.Item(2, e.RowIndex).Value = MI_Brush.CreateImg(1, 0) 'Малюнок 
        grdColor.Item(3, e.RowIndex).Value = "0"
        grdColor.Item(4, e.RowIndex).Value = "0"
        grdColor.Item(5, e.RowIndex).Value = "0"
        grdColor.Item(6, e.RowIndex).Value = 0 'З фоном чи без
        grdColor.Item(7, e.RowIndex).ReadOnly = True 'Фоновий колір R
        grdColor.Item(8, e.RowIndex).ReadOnly = True 'Фоновий колір G
        grdColor.Item(9, e.RowIndex).ReadOnly = True 'Фоновий колір B
        grdColor.Item(7, e.RowIndex).Value = "0" 'Фоновий колір R
        grdColor.Item(8, e.RowIndex).Value = "0" 'Фоновий колір G
        grdColor.Item(9, e.RowIndex).Value = "0" 'Фоновий колір B
        ' This locks the whole preview column, not only the new row, so users cannot edit it.
        grdColor.Columns(11).ReadOnly = True 'Перепис(зображення кольору)
        grdColor.Item(11, e.RowIndex).Value = MI_Brush.CreateImg(1, 0) 'Перепис(зображення кольору) 
        grdColor.Item(12, e.RowIndex).Value = "10" 'Палітра
    End Sub

    ''' <summary>
    ''' End stops the whole program at once. Unsaved rows are lost, and form closing events are not
    ''' raised.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        End
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        'Створюємо пустий порожній файл стилів
        sFile = ""
        ' Clearing the grid and adding one row leaves a single row with default values from
        ' RowsAdded.
        grdColor.Rows.Clear()
        grdColor.Rows.Add()
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        With dlgOpen
            .Filter = "INI-Files (*.INI)|*.ini|Text Files (*.TXT)|*.txt|All Files|*.*"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .ShowReadOnly = False
            .Title = "Відкрити файл заливок"
            .CheckFileExists = True
            ' FileName is reset so that a cancelled dialog leaves it empty. In that case nothing
            ' loads and the current rows stay.
            .FileName = ""
            .ShowDialog()
            If .FileName <> "" Then
                sFile = .FileName
                ReadFromFile()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Missing keys take the defaults given to sGetINI, and a missing Count gives one row. bOpen
    ''' must stay True until every cell is filled, because otherwise each write would run the checks
    ''' against a half-filled row.
    ''' </summary>
    Private Sub ReadFromFile()
        On Error GoTo P
        bOpen = True
        prBar.Visible = True
        With grdColor
            .Rows.Clear()
            ' A Count that cannot convert to Short jumps to P before any row is filled.
            Dim Rc As Short = IniFile.sGetINI(sFile, "GENERAL", "Count", "1")
            .RowCount = Rc
            prBar.Maximum = Rc
            For i As Short = 1 To Rc
                'назва
                .Item(1, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Name", "")
                Dim PatternID As String
                PatternID = MI_Brush.GetID(IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Pattern", "10")) 
                Dim col, row As Short 
                ' The first character of the pattern ID is the image column and the second is the
                ' row, matching CreateImg(column, row) in LoadBackImg. For example, ID "10" gives
                ' CreateImg(1, 0), the same image a new row gets.
                col = PatternID.Substring(0, 1)
                row = PatternID.Substring(1, 1) 
                .Item(2, i - 1).Value = MI_Brush.CreateImg(col, row)

                .Item(3, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "R", "0")
                .Item(4, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "G", "0")
                .Item(5, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "B", "0")

                ' CBool turns "0" into False and "1" or "True" into True. Any other text jumps to
                ' P.
                .Item(6, i - 1).Value = CBool(IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Back", "0"))
                ' The background colours can be edited only when the loaded row has a background.
                .Item(7, i - 1).ReadOnly = Not .Item(6, i - 1).Value
                .Item(8, i - 1).ReadOnly = Not .Item(6, i - 1).Value
                .Item(9, i - 1).ReadOnly = Not .Item(6, i - 1).Value
                .Item(7, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Back_R", "0")
                .Item(8, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Back_G", "0")
                .Item(9, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Back_B", "0")
                .Item(10, i - 1).Value = IniFile.sGetINI(sFile, "BRUSH_" & CStr(i), "Desc", "")

                .Item(12, i - 1).Value = PatternID
                ' i runs from 1 to Rc, which is also the bar's Maximum, so the value stays in
                ' range.
                prBar.Value = i
                lblStatus.Text = "Завантажую запис " & i & " із " & Rc
                Application.DoEvents()
            Next
        End With
        prBar.Visible = False
        lblStatus.Text = "Файл завантажено!"
        ' bOpen is cleared before RePaintSample. That sub only writes column 11, which lies
        ' outside the 2-9 range the checks react to.
        bOpen = False
        RePaintSample()
        Exit Sub
' Rows filled before the failure stay in the grid without rebuilt previews. bOpen is cleared so
' that later edits are checked again.
P:
        MsgBox("Error during reading!", MsgBoxStyle.Exclamation)
        prBar.Visible = False
        lblStatus.Text = "Файл можливо завантажено частково!"
        bOpen = False
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        'Збереження. Перед тим - якщо файл не має імени, слід взяти його у сейчвеб.
        On Error GoTo P

        ' Without a file on disk there is nothing to ask about, and the file is written at once.
        Dim i As Short = vbOK
        ' Cancelling the save dialog leaves FileName empty, so SaveTO is not called.
        If sFile = "" Then
            With dlgSave
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Title = "Зберегти файл заливок"
                .Filter = "INI-Files (*.INI)|*.ini|Text Files (*.TXT)|*.txt|All Files|*.*"
                .CheckFileExists = False
                .FileName = ""
                .ShowDialog()
                If .FileName <> "" Then
                    sFile = .FileName
                    SaveTO()
                End If
            End With
        Else
            ' The user is asked only when the file already exists. If sFile names a file that has
            ' since disappeared, i stays vbOK and the file is written without a question.
            If My.Computer.FileSystem.FileExists(sFile) Then
                i = MsgBox("Зберегти файл?" & vbCrLf & sFile, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
            End If

            If i = vbOK Then
                SaveTO()
            End If
        End If
        lblStatus.Text = "Файл збережено!"
        Exit Sub
' Failures raised inside SaveTO also land here, because SaveTO has no error handler of its own.
P:
        MsgBox("При збереженні виникли помилки!", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        If grdColor.RowCount > 0 Then
            ' Always removes the last row, whatever row is selected.
            grdColor.Rows.RemoveAt(grdColor.RowCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Fills frmImg.grdImg with 5 rows of 32-pixel cells, each holding CreateImg(column, row) for
    ''' columns 0-7. grdImg must already have at least 8 columns, since only rows are added. Each
    ''' call adds 5 more rows, so this runs once, from the Load event.
    ''' </summary>
    Private Sub LoadBackImg()
        'Завантаження картинок для порожнього фону для вставки у формі вибору.
        With frmImg.grdImg
            For i As Short = 0 To 7
                .Columns(i).Width = 32
            Next
            For i As Short = 0 To 4
                .Rows.Add()
                .Rows(i).Height = 32
            Next

            For i As Short = 0 To 7
                For ii As Short = 0 To 4
                    .Item(i, ii).Value = MI_Brush.CreateImg(i, ii)
                Next
            Next
        End With
    End Sub

    Private Sub frmMakeBrush_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadBackImg()
        lblStatus.Text = ""
    End Sub
End Class
