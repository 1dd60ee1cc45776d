' Handles application startup by reading slash-prefixed command-line switches into shared path
' fields and a pack settings value. With /online set to true it runs the whole pack without the
' wizard: it validates the paths, drives a Package object through reading layers, saving a
' temporary workspace, packing, optional raster and PEN copies and finalization, then ends the
' process. Otherwise it resolves the interface language from the registry, asking the user once,
' and lets normal startup continue.
Namespace My

    Partial Friend Class MyApplication

        Public WOR_NAME As String
        ''' <summary>
        ''' Holds the /input switch value, which is replaced by the temporary workspace path during
        ''' online packing.
        ''' </summary>
        Public WOR_INPUT_PATH As String
        Public WOR_OUTPUT_PATH As String
        Public WOR_OUTPUT_DIR As String
        Public WOR_LOG_TEXT As String
        Public WOR_FILE_TEXT As String
        Public WOR_ARCHIVE_DIR As String
        ''' <summary>
        ''' Interface language code: EN in online mode, otherwise read from the registry or chosen
        ''' in the dialog.
        ''' </summary>
        Public UIL As String

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Errors while parsing are skipped, so a switch whose value fails to convert, such as
            ' /online=yes, leaves its target unchanged and isOnline stays False.
            On Error Resume Next
            Dim isOnline As Boolean
            Dim i As Short
            Dim argCount As Short = CShort(e.CommandLine.Count)
            Dim settings As Package.PackSettings
            Dim arg As String
            Dim pkg As Package

            For i = 0 To argCount - 1
                arg = e.CommandLine(i).ToString
                ' Only the prefix test is lower-cased and the value keeps its case, e.g.
                ' /INPUT=C:\Maps\A.wor gives C:\Maps\A.wor after the seven prefix characters are
                ' removed.
                If arg.ToLower.StartsWith("/input=") Then
                    WOR_INPUT_PATH = arg.Remove(0, 7)
                    ' An empty value and the literal %1 both count as no input.
                    If WOR_INPUT_PATH = "" Or WOR_INPUT_PATH = "%1" Then
                        WOR_INPUT_PATH = ""
                    End If
                End If
                If arg.ToLower.StartsWith("/online=") Then
                    isOnline = CBool(arg.Remove(0, 8))
                End If
                If arg.ToLower.StartsWith("/pen=") Then
                    settings.PENCopy = CBool(arg.Remove(0, 5))
                End If
                If arg.ToLower.StartsWith("/font=") Then
                    settings.FontCopy = CBool(arg.Remove(0, 6))
                End If
                If arg.ToLower.StartsWith("/raster=") Then
                    ' Any nonzero number enables raster copying: /raster=2 gives True and
                    ' /raster=0 gives False.
                    settings.RasterCopy = CShort(arg.Remove(0, 8)) <> 0
                End If
                If arg.ToLower.StartsWith("/output=") Then
                    WOR_OUTPUT_PATH = arg.Remove(0, 8)
                End If
                If arg.ToLower.StartsWith("/clearsel=") Then
                    settings.ClearSelectable = CBool(arg.Remove(0, 10))
                End If
                If arg.ToLower.StartsWith("/clearedit=") Then
                    settings.ClearEditable = CBool(arg.Remove(0, 11))
                End If
                If arg.ToLower.StartsWith("/unmap=") Then
                    settings.CloseUnmapped = CBool(arg.Remove(0, 7))
                End If
            Next

            If isOnline Then
                UIL = "EN"
                settings.OpenWOR = False
                settings.OpenWORFolder = False
                settings.CreateTreeMap = True
                settings.OpenReport = False
                ' This is the folder of the output file, e.g. D:\out for /output=D:\out\map.wor,
                ' and the support folder is made inside it.
                WOR_OUTPUT_DIR = FileIO.FileSystem.GetFileInfo(WOR_OUTPUT_PATH).DirectoryName.ToString
                ' Both paths are required in online mode; without them the usage message is shown
                ' and End stops the process.
                If WOR_OUTPUT_PATH = "" Or WOR_INPUT_PATH = "" Then
                    MsgBox("Використовуйте наступні обов'язкові параметри запуску з командного рядка: " & vbCrLf & _
                        "/online=1 - для упаковки з командного рядка," & vbCrLf & _
                        "/input=""шлях до файлу""" & vbCrLf & _
                        "/output=""шлях до нового файлу""," & vbCrLf & _
                        "а також додаткові параметри для налаштування:" & vbCrLf & _
                        "/pen=1 - копіювати PEN-файл," & vbCrLf & _
                        "/font=1 - копіювати використані шрифти," & vbCrLf & _
                        "/raster=1 - копіювати растр", MsgBoxStyle.OkOnly)
                    End
                End If
                ' Order matters: layers are read from the input, the map is saved, then packed.
                ' Raster and PEN copies follow, and FinalizeWOR comes after all of them. A step
                ' that fails ends the pack with its error instead of the finish message.
                On Error GoTo PackError
                pkg = New Package
                pkg.CreateLayersArray(My.Application.WOR_INPUT_PATH)
                ' As in the wizard: the layer flags go into a temporary copy, which is packed.
                pkg.SetLayerInfo(settings.ClearSelectable, settings.ClearEditable)
                pkg.SaveTempWorkspace(My.Application.Info.DirectoryPath & "\temp.wor")
                ' MapSaver and PackingWOR take no path, so the shared input path is pointed at the
                ' temporary copy before they run.
                My.Application.WOR_INPUT_PATH = My.Application.Info.DirectoryPath & "\temp.wor"
                pkg.MapSaver()
                pkg.PackingWOR(settings)
                If settings.RasterCopy Then
                    pkg.PrepCreateEmptyRaster()
                    ' Every raster found is copied; the last column of ARR_RASTER holds none.
                    For j As Short = 0 To pkg.ARR_RASTER.Length / 2 - 2
                        pkg.ARR_RASTER(1, j) = Package.RasterCopy.RASTER_COPY
                    Next
                    pkg.CreateRaster(True)
                End If
                If settings.PENCopy Then
                    My.Forms.status.ShowStatus(My.Settings("STATUS_SAVE_PEN_EN").ToString, False, 0)
                    ' SavePEN writes into the support folder, so it is created first when it is
                    ' absent.
                    If Not System.IO.Directory.Exists(My.Application.WOR_OUTPUT_DIR & "\support") Then
                        System.IO.Directory.CreateDirectory(My.Application.WOR_OUTPUT_DIR & "\support")
                    End If
                    pkg.SavePEN(My.Application.WOR_OUTPUT_DIR & "\support\")
                    My.Forms.status.Close()
                End If
                pkg.FinalizeWOR()
                pkg.WriteLOG(My.Application.Info.DirectoryPath)
                MsgBox(My.Settings("MSG_FINISH_PACK_EN").ToString & Format(Now, "G"), MsgBoxStyle.Information)
                End
' Reached only through the error handler, because the success path ends the process just above.
PackError:
                MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical)
                End
            End If

            ' A missing key and a missing value both yield an empty string here, which marks a
            ' first run.
            UIL = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "UILanguage", ""))
            If UIL = "" Then
                My.Forms.SelectLanguage.ShowDialog()
                UIL = My.Forms.SelectLanguage.UI_culture
                My.Application.ChangeUICulture(UIL)
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "UILanguage", UIL)
                ' Return skips the lines below, which would repeat the culture change and the
                ' registry write.
                Return
            End If
            My.Application.ChangeUICulture(UIL)
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WOR_PACK_NET", "UILanguage", UIL)
        End Sub

    End Class
End Namespace
