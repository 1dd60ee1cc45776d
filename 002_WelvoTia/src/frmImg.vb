''' <summary>
''' Lets the user pick a pattern image for the Brush Maker's current row. A click writes the cell's
''' position code and image into that row, then closes with OK, and Escape closes with Cancel. On
''' display, the picker reselects the cell named by the stored code.
''' </summary>
Public Class frmImg

    Private Sub grdImg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdImg.CellContentClick
        Dim img As Image = MI_Brush.CreateImg(e.ColumnIndex, e.RowIndex)
        ' The code is column then row, so column 3, row 5 gives "35".
        frmMakeBrush.grdColor.Item(12, frmMakeBrush.RowID).Value = e.ColumnIndex & e.RowIndex
        frmMakeBrush.grdColor.Item(2, frmMakeBrush.RowID).Value = img
        Application.DoEvents()
        ' Setting DialogResult closes the modal picker and gives the Brush Maker back; the picker
        ' instance stays for the next use.
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub grdImg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdImg.KeyPress
        If e.KeyChar = Chr(27) Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub
    Private Sub frmImg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        grdImg.ClearSelection()
        Dim clm As Short
        Dim row As Short
        Dim PatternID As String

        PatternID = frmMakeBrush.grdColor.Item(12, frmMakeBrush.RowID).Value
        ' Only single-digit indexes round-trip, since each coordinate is read back as one
        ' character.
        clm = CShort(PatternID.Substring(0, 1))
        row = CShort(PatternID.Substring(1, 1))

        grdImg.Item(clm, row).Selected = True
    End Sub
End Class
