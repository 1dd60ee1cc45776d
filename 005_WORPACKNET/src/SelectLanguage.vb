''' <summary>
''' Maps the language picked in the combo box to a two-letter code in the public UI_culture field,
''' then closes with an OK result so the caller can read it.
''' </summary>
Public Class SelectLanguage
    Public UI_culture As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim UI_language As String = cboLanguage.Text

        Select Case UI_language

            Case "Ukrainian (Default)"
                UI_culture = "UA"

            Case "English"
                UI_culture = "EN"

            ' Unlisted or empty text falls back to the Ukrainian code.
            Case Else
                UI_culture = "UA"

        End Select

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()


    End Sub

    Private Sub SelectLanguage_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = My.Application.Info.Title & " v" & My.Application.Info.Version.ToString & " - " & My.Application.Info.Trademark
        cboLanguage.SelectedIndex = 0
    End Sub
End Class
