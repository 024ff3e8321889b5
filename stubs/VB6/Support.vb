' Stand-in for the VB6 compatibility library, which can't be had here: only the two conversions that
' SiSNET calls, at the screen's vertical resolution, 1440 twips an inch.
Imports System.Drawing

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        Private Const TwipsPerInch As Double = 1440

        Private Function ScreenDpiY() As Double
            Using screen As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return screen.DpiY
            End Using
        End Function

        Public Function TwipsToPixelsY(Y As Double) As Double
            Return Y * ScreenDpiY() / TwipsPerInch
        End Function

        Public Function PixelsToTwipsY(Y As Double) As Double
            Return Y * TwipsPerInch / ScreenDpiY()
        End Function
    End Module

End Namespace
