'
' Copies in font to the Support directory.
'
<System.Runtime.InteropServices.ProgId("FontCopier_NET.FontCopier")> _
Public Class FontCopier

Private Const MAX_PATH As Short = 255
Private Const MAX_NAME As Short = 40
Private Const READ_CONTROL As Integer = &H20000
Private Const KEY_QUERY_VALUE As Short = &H1S
Private Const KEY_SET_VALUE As Short = &H2S
Private Const KEY_CREATE_SUB_KEY As Short = &H4S
Private Const KEY_ENUMERATE_SUB_KEYS As Short = &H8S
Private Const KEY_NOTIFY As Short = &H10S
Private Const KEY_CREATE_LINK As Short = &H20S
Private Const KEY_ALL_ACCESS As Double = 131135
Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
Private Const ERROR_SUCCESS As Short = 0
Private Const REG_SZ As Short = 1
Private Const REG_DWORD As Short = 4

Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal LParam As Long) As Long
Private Declare Sub ReleaseCapture Lib "user32" ()

Private Declare Function SHGetPathFromIDList Lib "Shell32" Alias "SHGetPathFromIDListA" (ByVal pidl As Integer, ByVal szPath As String) As Integer
Private Declare Function SHGetSpecialFolderLocation Lib "Shell32" (ByVal hwndOwner As Integer, ByVal nFolder As Short, ByRef ppidl As Integer) As Integer

'Wrapper procedures to call Windows APIs from this application.

Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
Private Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
Private Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer

Public Enum SHELLFOLDERS
  CSIDL_DESKTOP = &H0
  CSIDL_PROGRAMS = &H2
  CSIDL_CONTROLS = &H3
  CSIDL_PRINTERS = &H4
  CSIDL_PERSONAL = &H5
  CSIDL_FAVORITES = &H6
  CSIDL_STARTUP = &H7
  CSIDL_RECENT = &H8
  CSIDL_SENDTO = &H9
  CSIDL_BITBUCKET = &HA
  CSIDL_STARTMENU = &HB
  CSIDL_DESKTOPDIRECTORY = &H10
  CSIDL_DRIVES = &H11
  CSIDL_NETWORK = &H12
  CSIDL_NETHOOD = &H13
  CSIDL_FONTS = &H14
  CSIDL_TEMPLATES = &H15
  CSIDL_COMMON_STARTMENU = &H16
  CSIDL_COMMON_PROGRAMS = &H17
  CSIDL_COMMON_STARTUP = &H18
  CSIDL_COMMON_DESKTOPDIRECTORY = &H19
  CSIDL_APPDATA = &H1A
  CSIDL_PRINTHOOD = &H1B
End Enum

''' <summary>
''' Looks up a font display name under the HKLM Fonts key. Returns the font's file name, or the text
''' "False" if it cannot be read.
''' </summary>
Public Function GetKeys(ByRef sFontName As String) As String
' Get the value of the TrueType key.

  Dim sKey As String = ""
  GetKeys = GetKeyValue(HKEY_LOCAL_MACHINE, _
  "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", _
   sFontName, sKey)

End Function

'Return the value for a key in the registry.
Public Function GetKeyValue(ByRef KeyRoot As Integer, ByRef KeyName As String, _
 ByRef SubKeyRef As String, ByRef KeyVal As String) As String

  Dim hKey As Integer
  Dim KeyValType As Integer, KeyValSize As Integer
  Dim lRegResult As Integer
  Dim sKeyVal As String

'Open RegKey under KeyRoot {HKEY_LOCAL_MACHINE...}
' Reading a value needs only query access, which a user without administrator rights has.
lRegResult = RegOpenKeyEx(KeyRoot, KeyName, 0, _
 KEY_QUERY_VALUE, hKey)

If lRegResult = ERROR_SUCCESS Then

  ' A 1024-character buffer. On return KeyValSize holds the number of bytes written, which for
  ' strings includes the terminating null.
  sKeyVal = New String(Chr(0), 1024)
  KeyValSize = 1024

' Retrieve the key's value.

  lRegResult = RegQueryValueEx(hKey, SubKeyRef, 0, _
   KeyValType, sKeyVal, KeyValSize)

  If lRegResult = ERROR_SUCCESS Then

' Strip the terminating null character.

    If Asc(Mid(sKeyVal, KeyValSize, 1)) = 0 Then
      sKeyVal = Left(sKeyVal, KeyValSize - 1)
    Else
      sKeyVal = Left(sKeyVal, KeyValSize)
    End If

' Determine key value type so that we can convert to the
' appropriate type of value.

    Select Case KeyValType

        Case REG_SZ

            KeyVal = sKeyVal

' Numeric data - treat portions as
' characters and append them as hex values

    Case REG_DWORD

      Dim iValue As Integer
      ' DWORD bytes are read from last to first, so the little-endian value becomes a high-first
      ' hex string. Hex does not pad, so bytes 01 00 00 00 give "0001". The result is appended to
      ' whatever KeyVal held on entry.
      For iValue = Len(sKeyVal) To 1 Step -1
        KeyVal = KeyVal + Hex(Asc(Mid(sKeyVal, iValue, 1)))
      Next
      KeyVal = Format(CStr("&h" & KeyVal), "")

        End Select


    ' Value types other than REG_SZ and REG_DWORD return KeyVal unchanged.
    GetKeyValue = KeyVal

    lRegResult = RegCloseKey(hKey)
    Exit Function
  End If
End If

  ' The key or its value could not be read. Close the key and
  ' return False.

  KeyVal = ""
  ' Failure returns the string "False", not an empty string.
  GetKeyValue = CStr(False)
  lRegResult = RegCloseKey(hKey)

End Function

''' <summary>
''' Returns CInt(True), which is -1, on success and 0 otherwise. sfPath is left untouched on
''' failure.
''' </summary>
Public Function GetSystemFolderPath(ByVal HWND As Integer, ByVal Id As Short, ByRef sfPath As String) As Integer
  'Description: Retrieves the actual location of a system folder such as C:\Windows\Fonts given a folder enum.
  Dim sSpacePath As String  'Holds return Path from Win wiht unused space
  Dim lRet As Integer       ' Holds return value
  Dim tPIDL As Integer      'Holds ItemIDList for Special from Win
  Dim tlen As Integer       'Holds trimmed length

  sSpacePath = Space(MAX_PATH)
  lRet = SHGetSpecialFolderLocation(HWND, Id, tPIDL)
  If (lRet = 0) Then
    lRet = SHGetPathFromIDList(tPIDL, sSpacePath)
    If (lRet = 1) Then

      ' Trim removes only the space padding. A null left at the end is dropped by shortening tlen.
      sSpacePath = Trim(sSpacePath)
      tlen = Len(sSpacePath)
      If (Asc(Right(sSpacePath, 1)) = 0) Then tlen = tlen - 1
      If (tlen > 0) Then sfPath = Left(sSpacePath, tlen)
      GetSystemFolderPath = CInt(True)
    End If
    ' The item ID list is allocated by the shell for the caller, who frees it.
    System.Runtime.InteropServices.Marshal.FreeCoTaskMem(New IntPtr(tPIDL))
  End If
End Function

''' <summary>
''' sFont is ByRef and comes back changed, with " cyr" removed and " (TrueType)" appended.
''' sSupportFolder must end with a backslash, because the file name is appended to it directly.
''' </summary>
Public Sub ReReadFont(ByRef sFont As String, ByRef sSupportFolder As String, ByRef HWND As Integer)
  'Description: Copies the file of the given font from the system font directory into the support folder.
  Dim sFontName As String, sSrcPath As String, sDestPath As String

  sDestPath = ""
  ' The return value is discarded. sDestPath receives the Fonts folder path, and stays empty if
  ' the lookup fails.
  GetSystemFolderPath(HWND, SHELLFOLDERS.CSIDL_FONTS, sDestPath)
  sSrcPath = sDestPath
  If (LCase(Right(sFont, 4)) = " cyr") Then sFont = Left(sFont, Len(sFont) - 4)


  sFont = (sFont) & " (TrueType)"
  sFontName = GetKeys(sFont)
  If Right(sFontName, 11) <> " (TrueType)" Then
    sSrcPath = sSrcPath & "\" & sFontName
    If (FileIO.FileSystem.FileExists(sSrcPath)) Then
      ' A font file already in the support folder is never overwritten.
      If Not FileIO.FileSystem.FileExists(sSupportFolder & sFontName) Then
        FileCopy(sSrcPath, sSupportFolder & sFontName)
      End If
    End If
  End If
End Sub

End Class
