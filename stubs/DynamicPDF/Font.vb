' Stands in for ceTe.DynamicPDF's Font (the standard PDF fonts Courier, Helvetica and Times).
' PDFsharp finds no font by itself on Linux: the resolver below hands it the metric-compatible
' Liberation Mono, Sans and Serif faces of Debian's fonts-liberation2.
Option Strict On

Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Namespace ceTe.DynamicPDF

    Public Class Font
        Public Shared ReadOnly Courier As New Font("Courier", False, False)
        Public Shared ReadOnly CourierBold As New Font("Courier", True, False)
        Public Shared ReadOnly CourierOblique As New Font("Courier", False, True)
        Public Shared ReadOnly Helvetica As New Font("Helvetica", False, False)
        Public Shared ReadOnly HelveticaBold As New Font("Helvetica", True, False)
        Public Shared ReadOnly HelveticaOblique As New Font("Helvetica", False, True)
        Public Shared ReadOnly TimesRoman As New Font("Times", False, False)
        Public Shared ReadOnly TimesBold As New Font("Times", True, False)
        Public Shared ReadOnly TimesItalic As New Font("Times", False, True)

        Private ReadOnly family As String
        Private ReadOnly style As XFontStyleEx

        Private Sub New(family As String, bold As Boolean, italic As Boolean)
            Me.family = family
            style = If(bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(italic, XFontStyleEx.Italic, XFontStyleEx.Regular)
        End Sub

        Friend Function ToXFont(size As Double) As XFont
            Return New XFont(family, size, style)
        End Function
    End Class

    Friend Class Fonts
        Implements IFontResolver

        ''' <summary>
        ''' The faces are read from this fixed folder and embedded in the PDF, whereas DynamicPDF
        ''' writes its Courier, Helvetica and Times as the standard PDF fonts, by name alone, with
        ''' no font file needed.
        ''' </summary>
        Private Const Folder As String = "/usr/share/fonts/truetype/liberation2/"

        ' Installs the resolver once, before PDFsharp first needs a font.
        Friend Shared Sub Install()
            SyncLock GetType(Fonts)
                If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New Fonts()
            End SyncLock
        End Sub

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo _
                Implements IFontResolver.ResolveTypeface
            Dim face As String
            Select Case familyName
                Case "Courier" : face = "LiberationMono"
                Case "Times" : face = "LiberationSerif"
                Case Else : face = "LiberationSans"
            End Select
            If bold And italic Then
                face &= "-BoldItalic"
            ElseIf bold Then
                face &= "-Bold"
            ElseIf italic Then
                face &= "-Italic"
            Else
                face &= "-Regular"
            End If
            Return New FontResolverInfo(face)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(Folder & faceName & ".ttf")
        End Function
    End Class

End Namespace
