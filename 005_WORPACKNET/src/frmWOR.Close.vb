' Closes the program from its close button, first setting Restart to zero under the current user's
' registry key.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32


Partial Public Class frmWOR
    Inherits System.Windows.Forms.Form

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' This must come before End, which stops the process at once.
        Registry.SetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "Restart", 0)
        End

    End Sub

End Class
