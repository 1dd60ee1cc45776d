' Stand-in for the three twips helpers of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility), which is not to be had here. 1440 twips make an inch; the
' screen's DPI gives the pixels in an inch.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * ScreenDpi(True) / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * ScreenDpi(False) / 1440
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * 1440 / ScreenDpi(True)
        End Function

        Private Function ScreenDpi(ByVal bX As Boolean) As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return If(bX, g.DpiX, g.DpiY)
            End Using
        End Function
    End Module
End Namespace
