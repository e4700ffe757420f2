' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library), which is
' not on this machine. Only the members the program calls: the program's folder, twip and pixel
' conversions from the screen's real resolution (1440 twips to the inch), and Format.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        Private Const TwipsPerInch As Single = 1440.0F

        ''' <summary>The folder the program runs from, without a trailing separator.</summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(System.IO.Path.DirectorySeparatorChar)
        End Function

        Public Function TwipsPerPixelX() As Single
            Return TwipsPerInch / ScreenDpi(True)
        End Function

        Public Function TwipsPerPixelY() As Single
            Return TwipsPerInch / ScreenDpi(False)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        Private dpi As SizeF

        Private Function ScreenDpi(ByVal horizontal As Boolean) As Single
            If dpi.IsEmpty Then
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    dpi = New SizeF(g.DpiX, g.DpiY)
                End Using
            End If
            Return If(horizontal, dpi.Width, dpi.Height)
        End Function

    End Module

End Namespace
