''' <summary>
''' Dialog that closes when OK is pressed and empties its layer list every time it closes.
''' </summary>
Public Class frmLayersList
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmLayersList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This handler runs on every close route, including the title bar's close button, not only
        ' OK.
        Me.lstLayers.Items.Clear()
    End Sub
End Class
