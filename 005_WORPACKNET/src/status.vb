' Shows a message and optional progress bar in a window pinned to the bottom-left of the primary
' screen's working area, pumping the message loop after each update so it repaints during long
' work.
Imports System.Windows.Forms
Public Class status

    Private Sub status_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblStatus.Text = ""
        Me.prBar.Visible = False
        Application.DoEvents()
    End Sub

    Public Sub ShowStatus(ByVal Message As String, _
            ByVal bShowProgress As Boolean, _
                ByVal nProgressValue As Integer)
        Me.lblStatus.Text = Message
        If bShowProgress = True Then
            Me.prBar.Visible = True
            If Me.prBar.Value >= Me.prBar.Maximum Then _
                Me.prBar.Value = Me.prBar.Maximum - 1
            ' A value at or above Maximum is clamped to Maximum - 1; with Maximum 100, passing 150
            ' shows 99.
            If nProgressValue >= Me.prBar.Maximum Then _
                nProgressValue = Me.prBar.Maximum - 1
            Me.prBar.Value = nProgressValue
        End If
        Application.DoEvents()

    End Sub

    Private Sub status_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
    End Sub
End Class
