' Stand-in for the Windows shell's "open this document" (Process.Start with a file name), compiled
' into Pedigree as System.Diagnostics.Process: Debian's Mono 6.8 never hands a document to the
' desktop's viewer (it throws "Access denied"), so this runs xdg-open with the file itself.
Namespace Global.System.Diagnostics
    Public Class Process
        Public Shared Function Start(ByVal fileName As String) As Process
            Microsoft.VisualBasic.Interaction.Shell("xdg-open """ & IO.Path.GetFullPath(fileName) & """", Microsoft.VisualBasic.AppWinStyle.NormalFocus)
            Return Nothing
        End Function
    End Class
End Namespace
