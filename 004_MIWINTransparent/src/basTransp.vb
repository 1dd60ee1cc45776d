''' <summary>
''' Makes a whole window evenly see-through by adding the layered extended style to its handle, then
''' giving it one alpha value through user32.
''' </summary>
Module basTransp
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" _
                    (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" _
                    (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetLayeredWindowAttributes Lib "user32" Alias "SetLayeredWindowAttributes" _
                    (ByVal hWnd As Integer, ByVal crKey As Integer, ByVal bAlpha As Byte, ByVal dwFlags As Integer) As Integer
    Private Const WS_EX_LAYERED As Integer = &H80000
    Private Const GWL_EXSTYLE As Short = (-20)
    Private Const LWA_ALPHA As Short = &H2

    Public Sub TransparentBack(ByRef hWnd As Integer, ByRef Alpha As Short)
        Dim exStyle As Integer
        ' Reads the current extended style and ORs in the layered flag, so the window keeps its
        ' other extended styles.
        exStyle = GetWindowLong(hWnd, GWL_EXSTYLE)
        exStyle = exStyle Or WS_EX_LAYERED
        SetWindowLong(hWnd, GWL_EXSTYLE, exStyle)
        ' This needs the layered style set first. With LWA_ALPHA, the colour key 0 is ignored. An
        ' alpha of 0 is invisible and 255 is opaque. CByte throws an OverflowException for values
        ' outside 0 to 255.
        SetLayeredWindowAttributes(hWnd, 0, CByte(Alpha), LWA_ALPHA)
    End Sub
End Module
