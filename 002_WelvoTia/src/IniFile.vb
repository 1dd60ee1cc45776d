''' <summary>
''' Plain INI files: [SECTION] lines and Key=Value lines below them, in the Cyrillic ANSI code page
''' (1251) that Windows writes them in. Section and key names are matched without regard to case.
''' </summary>
Module IniFile
    Private ReadOnly Enc As Text.Encoding = Text.Encoding.GetEncoding(1251)

    ''' <summary>
    ''' Sets Key in Section to Value. The file and the section are created when missing, and an
    ''' existing key keeps its place in the file.
    ''' </summary>
    Public Sub writeINI(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(sFile) Then lines.AddRange(IO.File.ReadAllLines(sFile, Enc))
        Dim iSection As Integer = FindSection(lines, sSection)
        If iSection < 0 Then
            lines.Add("[" & sSection & "]")
            lines.Add(sKey & "=" & sValue)
        Else
            Dim i As Integer = iSection + 1
            Do While i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[") AndAlso Not IsKey(lines(i), sKey)
                i += 1
            Loop
            If i < lines.Count AndAlso IsKey(lines(i), sKey) Then lines.RemoveAt(i)
            lines.Insert(i, sKey & "=" & sValue)
        End If
        IO.File.WriteAllLines(sFile, lines, Enc)
    End Sub

    ''' <summary>
    ''' The value of Key in Section, or sDefault when the file, the section or the key is missing.
    ''' </summary>
    Public Function sGetINI(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String) As String
        If Not IO.File.Exists(sFile) Then Return sDefault
        Dim lines As New List(Of String)(IO.File.ReadAllLines(sFile, Enc))
        Dim iSection As Integer = FindSection(lines, sSection)
        If iSection < 0 Then Return sDefault
        For i As Integer = iSection + 1 To lines.Count - 1
            If lines(i).Trim.StartsWith("[") Then Exit For
            If IsKey(lines(i), sKey) Then Return lines(i).Substring(lines(i).IndexOf("=") + 1).Trim
        Next
        Return sDefault
    End Function

    Private Function FindSection(ByVal lines As List(Of String), ByVal sSection As String) As Integer
        Return lines.FindIndex(Function(s) String.Equals(s.Trim, "[" & sSection & "]", StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function IsKey(ByVal sLine As String, ByVal sKey As String) As Boolean
        Return sLine.Contains("=") AndAlso String.Equals(sLine.Substring(0, sLine.IndexOf("=")).Trim, sKey, StringComparison.OrdinalIgnoreCase)
    End Function
End Module
