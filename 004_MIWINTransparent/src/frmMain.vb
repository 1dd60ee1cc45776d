' Lets the user pick a MapInfo table or workspace file, then starts MapInfo through late-bound COM
' automation and opens that file in it. The option buttons choose the mode by enabling one path
' box and its browse button and disabling the other pair, and cmdOpen_Click validates whichever
' mode is checked. txtAlpha holds a value kept in 1–255 when focus leaves it, and cmdOpen_Click
' passes that value, together with the MapInfo window handle, to TransparentBack before MapInfo is
' made visible.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdBrowseTAB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseTAB.Click
        With cdlOpen
            .Filter = "Таблиці MapInfo (*.TAB)|*.tab"
            .ShowReadOnly = False
            .Title = "Відкрити TAB-файл"

            .CheckFileExists = True
            ' Cancelling the dialog leaves the text box unchanged.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub

            If Not FileIO.FileSystem.FileExists(.FileName) Then
                MsgBox("Вказаного файлу не існує!", MsgBoxStyle.Exclamation)

            Else
                txtTAB.Text = .FileName

            End If

        End With
	End Sub
	
	Private Sub cmdBrowseWOR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseWOR.Click
        With cdlOpen
            .Filter = "Робочі набори MapInfo (*.WOR)|*.wor"
            .ShowReadOnly = False
            .Title = "Відкрити робочий набір"

            .CheckFileExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub

            If Not FileIO.FileSystem.FileExists(.FileName) Then
                MsgBox("Вказаного файлу не існує!", MsgBoxStyle.Exclamation)

            Else
                txtWOR.Text = .FileName

            End If

        End With
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
        On Error GoTo ErrHand

        If optTAB.Checked Then
            ' Or evaluates both sides. An empty path fails FileExists anyway, so the empty check
            ' changes nothing.
            If Not FileIO.FileSystem.FileExists(txtTAB.Text) Or txtTAB.Text = vbNullString Then
                MsgBox("Вказаного файлу не існує!", MsgBoxStyle.Exclamation)
                txtTAB.Focus()
                Exit Sub

            End If

        End If

        If optWOR.Checked Then
            If Not FileIO.FileSystem.FileExists(txtWOR.Text) Or txtWOR.Text = vbNullString Then
                MsgBox("Вказаного файлу не існує!", MsgBoxStyle.Exclamation)
                txtWOR.Focus()
                Exit Sub

            End If

        End If

        ' object Local MapInfo
        Dim MI As Object

        ' get object MapInfo
        MI = CreateObject("MapInfo.Application")

        ' Version
        Dim Ver As Short
        Ver = MI.eval("SystemInfo(3)")
        ' A value such as 550 is below 600, so the user is asked whether to continue.
        If Ver < 600 Then
            ' Ver is reused to hold the message box answer, which is then compared with vbNo.
            Ver = MsgBox("Версія Вашого MapInfo менше 6.0!" & vbNewLine & "При подальшій роботі можуть виникнути помилки!" & vbNewLine & "Продовжити?", vbYesNo + vbCritical + vbQuestion)
            If Ver = vbNo Then Exit Sub

        End If

        ' get number of window
        Dim hWndMI As Integer
        ' The handle is read before any window is opened and is later passed to TransparentBack.
        hWndMI = MI.eval("SystemInfo(9)")

        ' open window
        If optWOR.Checked Then
            MI.Do("Run Application """ & txtWOR.Text & """")

        Else

            ' get name table
            Dim nTable
            ' The alias returned here names the table in both the Open Table and Map From commands
            ' that follow.
            nTable = MI.eval("PathToTableName$( """ & txtTAB.Text & """ )")

            ' open table
            MI.Do("Open Table """ & txtTAB.Text & """ as " & nTable)

            ' map from table
            MI.Do("Map From " & nTable)

            ' Zoom whole
            MI.Do("Set Map Window " & MI.eval("FrontWindow()") & " Zoom Entire")

            MI.Do("Set Map Display Position")

        End If

        ' These three commands run in both modes.
        MI.Do("Alter ButtonPad ID 4 Show Fixed")
        MI.Do("Alter ButtonPad ID 1 Show Fixed")
        MI.Do("Alter ButtonPad ID 2 Show Fixed")

        ' set alpha transparent
        Dim nPos As Short
        ' Val reads the leading number, so "180" gives 180. A value outside 1–255 has normally
        ' been reset to 220 by txtAlpha_Leave before this runs.
        nPos = Val(txtAlpha.Text)

        ' make window transparent
        Call TransparentBack(hWndMI, nPos)

        ' show MapInfo
        MI.Visible = True

        ' Exit Sub keeps the normal path from falling into the handler.
        Exit Sub
ErrHand:
        MsgBox("Помилка " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical)
	End Sub
	
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Centres the form horizontally and puts its top 3000 twips down. Only X and Y are
		' specified, so the zero width and height are ignored.
		Me.SetBounds(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width)) - VB6.PixelsToTwipsX(Me.Width)) / 2), VB6.TwipsToPixelsY(3000), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)

        ' Both path pairs start disabled, so neither can be edited until an option button is
        ' checked.
        txtTAB.Enabled = False
        txtWOR.Enabled = False
        cmdBrowseTAB.Enabled = False
        cmdBrowseWOR.Enabled = False

	End Sub
	
	Private Sub optTAB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTAB.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked. Only the newly checked one
        ' acts. The late-bound .Checked relies on Option Strict Off.
        If CBool(eventSender.Checked) Then

            txtTAB.Enabled = True
            txtWOR.Enabled = False
            cmdBrowseTAB.Enabled = True
            cmdBrowseWOR.Enabled = False

            txtTAB.Focus()
        End If
	End Sub
	
	Private Sub optWOR_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWOR.CheckedChanged
        If CBool(eventSender.Checked) Then

            txtTAB.Enabled = False
            txtWOR.Enabled = True
            cmdBrowseTAB.Enabled = False
            cmdBrowseWOR.Enabled = True

            txtWOR.Focus()
        End If
	End Sub
	
	Private Sub txtAlpha_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlpha.Leave
		With txtAlpha
            If IsNumeric(.Text) Then
                ' For example, "300" is numeric but out of range and becomes 220. Non-numeric text
                ' such as "abc" takes the Else branch and also becomes 220.
                If Val(.Text) < 1 Or Val(.Text) > 255 Then
                    MsgBox("Вкажіть число в межах 1 - 255!!!", vbCritical)
                    .Text = 220

                End If

            Else
                MsgBox("Вкажіть число в межах 1 - 255!!!", vbCritical)
                .Text = 220

            End If
		End With
	End Sub
	
	Private Sub txtTAB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTAB.Enter
		With txtTAB
			' Selects the whole path on entry so that typing replaces it.
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub
	
	Private Sub txtWOR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWOR.Enter
		With txtWOR
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub
End Class
