' Stands in for ceTe.DynamicPDF.PageElements: Label, Image, Line, Rectangle and TransparencyGroup.
' Each element draws itself with PDFsharp; x and y are points from the top-left corner inside
' the page margins.
Option Strict On

Imports System.Collections.Generic
Imports System.IO
Imports PdfSharp.Drawing

Namespace ceTe.DynamicPDF.PageElements

    Public MustInherit Class PageElement
        ' ox, oy: the page's top-left corner inside the margins; opacity: 1 is opaque.
        Friend MustOverride Sub Draw(g As XGraphics, ox As Double, oy As Double, opacity As Double)

        ' Nothing for no colour, a missing colour or a transparent one.
        Friend Shared Function ToXColor(c As Color, opacity As Double) As XColor?
            If c Is Nothing OrElse c.A = 0 Then Return Nothing
            Return XColor.FromArgb(CInt(c.A * opacity), c.R, c.G, c.B)
        End Function
    End Class

    ' Text in a box: wrapped at spaces to the box width, one line under the other.
    Public Class Label
        Inherits PageElement

        Public Property Angle As Single
        Private ReadOnly text As String
        Private ReadOnly x, y, width, height As Single
        Private ReadOnly font As Font
        Private ReadOnly fontSize As Single
        Private ReadOnly align As TextAlign
        Private ReadOnly textColor As Color

        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single)
            Me.New(text, x, y, width, height, font, fontSize, TextAlign.Left, RgbColor.Black)
        End Sub

        Public Sub New(text As String, x As Single, y As Single, width As Single, height As Single, font As Font, fontSize As Single,
                       align As TextAlign, textColor As Color)
            Me.text = text : Me.x = x : Me.y = y : Me.width = width : Me.height = height
            Me.font = font : Me.fontSize = fontSize : Me.align = align : Me.textColor = textColor
        End Sub

        Friend Overrides Sub Draw(g As XGraphics, ox As Double, oy As Double, opacity As Double)
            Dim c As XColor? = ToXColor(textColor, opacity)
            If String.IsNullOrEmpty(text) OrElse Not c.HasValue OrElse font Is Nothing OrElse fontSize <= 0 Then Return
            Dim xf As XFont = font.ToXFont(fontSize)
            Dim brush As New XSolidBrush(c.Value)
            Dim state As XGraphicsState = g.Save()
            If Angle <> 0 Then g.RotateAtTransform(Angle, New XPoint(ox + x, oy + y))
            Dim lineY As Double = oy + y
            For Each line As String In Wrap(g, xf)
                If align = TextAlign.Center Then
                    g.DrawString(line, xf, brush, ox + x + width / 2, lineY, XStringFormats.TopCenter)
                Else
                    g.DrawString(line, xf, brush, ox + x, lineY, XStringFormats.TopLeft)
                End If
                lineY += xf.GetHeight()
            Next
            g.Restore(state)
        End Sub

        ' A line that fits is kept as it is (spaces included, for the padded columns).
        Private Function Wrap(g As XGraphics, xf As XFont) As List(Of String)
            Dim lines As New List(Of String)
            For Each paragraph As String In text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                Dim rest As String = paragraph
                While rest.Length > 1 AndAlso g.MeasureString(rest, xf).Width > width
                    Dim cut As Integer = rest.Length - 1
                    While cut > 1 AndAlso g.MeasureString(rest.Substring(0, cut), xf).Width > width
                        cut -= 1
                    End While
                    Dim space As Integer = rest.LastIndexOf(" "c, cut)
                    If space > 0 AndAlso rest.Substring(0, space).Trim() <> "" Then cut = space
                    lines.Add(rest.Substring(0, cut).TrimEnd())
                    rest = rest.Substring(cut).TrimStart()
                End While
                lines.Add(rest)
            Next
            Return lines
        End Function
    End Class

    ' A picture from a file or a Bitmap. Width and Height start at its own size in points.
    Public Class Image
        Inherits PageElement

        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
        Private ReadOnly picture As XImage

        Public Sub New(fileName As String, x As Single, y As Single)
            Me.New(Load(File.ReadAllBytes(fileName)), x, y)
        End Sub

        Public Sub New(bitmap As System.Drawing.Image, x As Single, y As Single)
            Me.New(FromBitmap(bitmap), x, y)
        End Sub

        Private Sub New(picture As XImage, x As Single, y As Single)
            Me.picture = picture
            Me.X = x : Me.Y = y
            Width = CSng(picture.PointWidth)
            Height = CSng(picture.PointHeight)
        End Sub

        ' PDFsharp reads BMP, PNG and JPEG; anything else System.Drawing can read goes over PNG.
        Private Shared Function Load(bytes As Byte()) As XImage
            Try
                Return XImage.FromStream(New MemoryStream(bytes))
            Catch ex As Exception
                Using bitmap As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(bytes))
                    Return FromBitmap(bitmap)
                End Using
            End Try
        End Function

        Private Shared Function FromBitmap(bitmap As System.Drawing.Image) As XImage
            Dim png As New MemoryStream()
            bitmap.Save(png, System.Drawing.Imaging.ImageFormat.Png)
            png.Position = 0
            Return XImage.FromStream(png)
        End Function

        ''' <summary>
        ''' The opacity argument is ignored here, so an image inside a TransparencyGroup is drawn
        ''' fully opaque, unlike DynamicPDF, where the group's transparency applies to images as
        ''' well.
        ''' </summary>
        Friend Overrides Sub Draw(g As XGraphics, ox As Double, oy As Double, opacity As Double)
            g.DrawImage(picture, ox + X, oy + Y, Width, Height)
        End Sub
    End Class

    Public Class Line
        Inherits PageElement

        Private ReadOnly x1, y1, x2, y2, lineWidth As Single
        Private ReadOnly lineColor As Color

        Public Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single, width As Single, color As Color, style As LineStyle)
            Me.x1 = x1 : Me.y1 = y1 : Me.x2 = x2 : Me.y2 = y2
            lineWidth = width : lineColor = color
        End Sub

        Friend Overrides Sub Draw(g As XGraphics, ox As Double, oy As Double, opacity As Double)
            Dim c As XColor? = ToXColor(lineColor, opacity)
            If Not c.HasValue OrElse lineWidth <= 0 Then Return
            g.DrawLine(New XPen(c.Value, lineWidth), ox + x1, oy + y1, ox + x2, oy + y2)
        End Sub
    End Class

    ' A box with a border and a fill; either may be no colour. CornerRadius rounds the corners.
    Public Class Rectangle
        Inherits PageElement

        Public Property CornerRadius As Single
        Private ReadOnly x, y, width, height, borderWidth As Single
        Private ReadOnly borderColor, fillColor As Color

        Public Sub New(x As Single, y As Single, width As Single, height As Single,
                       borderColor As Color, fillColor As Color, borderWidth As Single, style As LineStyle)
            Me.x = x : Me.y = y : Me.width = width : Me.height = height
            Me.borderColor = borderColor : Me.fillColor = fillColor : Me.borderWidth = borderWidth
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single, borderWidth As Single, style As LineStyle)
            Me.New(x, y, width, height, Grayscale.Black, Nothing, borderWidth, style)
        End Sub

        Friend Overrides Sub Draw(g As XGraphics, ox As Double, oy As Double, opacity As Double)
            Dim bc As XColor? = ToXColor(borderColor, opacity)
            Dim fc As XColor? = ToXColor(fillColor, opacity)
            Dim pen As XPen = If(bc.HasValue AndAlso borderWidth > 0, New XPen(bc.Value, borderWidth), Nothing)
            Dim brush As XBrush = If(fc.HasValue, New XSolidBrush(fc.Value), Nothing)
            If pen Is Nothing AndAlso brush Is Nothing Then Return
            If CornerRadius > 0 Then
                g.DrawRoundedRectangle(pen, brush, ox + x, oy + y, width, height, 2 * CornerRadius, 2 * CornerRadius)
            Else
                g.DrawRectangle(pen, brush, ox + x, oy + y, width, height)
            End If
        End Sub
    End Class

    ' Draws the elements added to it at the given opacity (0 to 1).
    Public Class TransparencyGroup
        Inherits PageElement

        Private ReadOnly opacity As Single
        Private ReadOnly elements As New List(Of PageElement)

        Public Sub New(opacity As Single)
            Me.opacity = opacity
        End Sub

        Public Sub Add(element As PageElement)
            elements.Add(element)
        End Sub

        ''' <summary>
        ''' Each child only gets the product of the opacities in its own colours, so children that
        ''' overlap inside the group show through one another. In DynamicPDF, a transparency group
        ''' is first composed as a whole and then faded.
        ''' </summary>
        Friend Overrides Sub Draw(g As XGraphics, ox As Double, oy As Double, opacity As Double)
            For Each e As PageElement In elements
                e.Draw(g, ox, oy, opacity * Me.opacity)
            Next
        End Sub
    End Class

End Namespace
