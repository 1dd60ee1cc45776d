''' <summary>
''' Returns a new random GUID as 32 uppercase hex digits, with braces and hyphens removed.
''' </summary>
Module guidgen
  Public Function m_CreateGuid() As String
    Dim nGuid As System.Guid
    Dim nGuidString As String
    nGuid = System.Guid.NewGuid()
    nGuidString = nGuid.ToString.Replace("{", "").Replace("}", "").Replace("-", "").ToUpper
    Return nGuidString
  End Function
End Module
