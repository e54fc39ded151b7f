' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (not on this machine, served by no registry):
' only the member that NorteBex calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ''' <summary>Pixels to twips (1440 a logical inch) at the screen's vertical resolution.</summary>
        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(System.IntPtr.Zero)
                Return Y * 1440.0 / g.DpiY
            End Using
        End Function
    End Module
End Namespace
