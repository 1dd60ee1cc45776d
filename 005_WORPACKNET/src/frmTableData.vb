''' <summary>
''' Window whose close button closes the form, then disposes it.
''' </summary>
Public Class frmTableData

    Private Sub cmdCloseWin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseWin.Click
        Me.Close()
        Me.Dispose()
        Exit Sub
    End Sub
End Class
