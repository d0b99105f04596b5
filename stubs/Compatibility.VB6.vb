' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is
' not to be had here: only the four members that frmQuote calls, converting between pixels and
' twips (1440 twips an inch) at the screen's DPI.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Module TwipConversion
        Private Function TwipsPerPixel(ByVal horizontal As Boolean) As Double
            Using screen As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return 1440 / If(horizontal, screen.DpiX, screen.DpiY)
            End Using
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixel(True)
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixel(False)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixel(True)
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixel(False)
        End Function
    End Module
End Namespace
