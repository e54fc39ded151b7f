''' <summary>
''' Draws lines, filled shapes and text straight onto whatever surface is passed in as sender,
''' through the Graphics object that sender.CreateGraphics returns. The caller sets Tekening, the
''' colours, LijnDikte and Rotate, then calls Teken with a box, and Teken hands that box to the one
''' private routine that matches Tekening. That routine builds its pen, brush and geometry from the
''' shared fields. Every shape except the line is filled first and outlined after, so the outline is
''' painted over the edge of the fill. Each routine disposes its Graphics, pen and brush before
''' returning, and ZetString draws text the same way but takes all its styling as arguments instead
''' of from the fields.
''' </summary>
Public Class TekenClass
    ''' <summary>
    ''' Lijn is the default, so a Teken call with no Tekening set draws a line.
    ''' </summary>
    Private m_Tekening As dtTekening = dtTekening.Lijn
    ''' <summary>
    ''' Pen width in GDI+ units. TekenLijn replaces zero or negative values with this same 0.2, and
    ''' the arrows and the star cap their own copy at 1.
    ''' </summary>
    Private m_LijnDikte As Single = 0.2
    Private m_LijnColor As Color = Color.Black
    ''' <summary>
    ''' No initializer, so this starts as Color.Empty, whose alpha is 0, and a brush made from it
    ''' paints nothing visible until OpvullingColor is set.
    ''' </summary>
    Private m_OpvullingColor As Color
    ''' <summary>
    ''' Angle in degrees passed to Graphics.RotateTransform, and only the four arrows and the star
    ''' apply it.
    ''' </summary>
    Private m_Rotate As Single = 0

    ''' <summary>
    ''' Only the named values lead to drawing. Niets, or any other number cast in, makes Teken draw
    ''' nothing.
    ''' </summary>
    Public Enum dtTekening
        Niets = 0
        Lijn = 1
        Rechthoek = 5
        Cirkel = 6
        PijlRechts = 9
        PijlLinks = 10
        PijlOmhoog = 11
        PijlOmlaag = 12
        Ster = 13
    End Enum

    Public Property OpvullingColor() As Color
        Get
            Return m_OpvullingColor
        End Get
        Set(ByVal Value As Color)
            m_OpvullingColor = Value
        End Set
    End Property
    Public Property Rotate() As Single
        Get
            Return m_Rotate
        End Get
        Set(ByVal Value As Single)
            m_Rotate = Value
        End Set
    End Property

    Public Property LijnColor() As Color
        Get
            Return m_LijnColor
        End Get
        Set(ByVal Value As Color)
            m_LijnColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value is stored as given, and a value of zero or less only gets corrected when a line is
    ''' drawn.
    ''' </summary>
    Public Property LijnDikte() As Single
        Get
            Return m_LijnDikte
        End Get
        Set(ByVal Value As Single)
            m_LijnDikte = Value
        End Set
    End Property
    Public Property Tekening() As dtTekening
        Get
            Return m_Tekening
        End Get
        Set(ByVal Value As dtTekening)
            m_Tekening = Value
        End Set
    End Property

    ''' <summary>
    ''' For Lijn, mWijd and mHoogte are the end point of the line, not a size; for every other shape
    ''' the four values are the left, top, width and height of the box. The Ifs are independent, but
    ''' the field holds one value, so at most one routine runs.
    ''' </summary>
    Public Sub Teken(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        If m_Tekening = dtTekening.Lijn Then
            TekenLijn(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.Rechthoek Then
            TekenRechthoek(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.Cirkel Then
            TekenCirkel(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.PijlRechts Then
            TekenPijlrechts(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.PijlLinks Then
            TekenPijlLinks(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.PijlOmhoog Then
            TekenPijlOmhoog(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.PijlOmlaag Then
            TekenPijlOmlaag(sender, mLinks, mTop, mWijd, mHoogte)
        End If
        If m_Tekening = dtTekening.Ster Then
            TekenSter(sender, mLinks, mTop, mWijd, mHoogte)
        End If
    End Sub

    Private Sub TekenLijn(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        ' The replacement is written back into the field, so after a line is drawn with width 0,
        ' LijnDikte reads 0.2 for the later shapes too.
        If m_LijnDikte <= 0 Then ' dunne lijnPen niet ondersteund. => 0
            m_LijnDikte = 0.2
        End If
        ' Late-bound call: sender must expose CreateGraphics, such as a Control, or a
        ' missing-member error is raised at runtime.
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        ' Draws from (mLinks, mTop) to (mWijd, mHoogte), both in surface coordinates.
        g.DrawLine(objPen, mLinks, mTop, mWijd, mHoogte)
        g.Dispose()
        objPen.Dispose()
    End Sub
    Private Sub TekenRechthoek(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' CInt rounds to the nearest whole number, with halves going to the even one, so
        ' fractional positions snap to pixels. The pen is centred on the edge, so a wide outline
        ' reaches half its width outside the box.
        Dim r As New Rectangle(CInt(mLinks), CInt(mTop), CInt(mWijd), CInt(mHoogte))
        g.FillRectangle(objBrush, r)
        g.DrawRectangle(objPen, r)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
    Private Sub TekenCirkel(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' The box is shrunk by the pen width, so the centred pen stays inside the box. For
        ' example, left 10, width 100 and LijnDikte 4 give x = 12 and width 96.
        Dim r As New Rectangle(CInt(mLinks + m_LijnDikte / 2), CInt(mTop + m_LijnDikte / 2), CInt(mWijd - m_LijnDikte), CInt(mHoogte - m_LijnDikte))
        g.FillEllipse(objBrush, r)
        g.DrawEllipse(objPen, r)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
    Private Sub TekenPijlrechts(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        ' The arrows and the star are outlined at most 1 wide. The clamp is kept local, so LijnDikte
        ' keeps its value for later shapes.
        Dim Dikte As Single = m_LijnDikte
        If Dikte > 1 Then
            Dikte = 1
        End If
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' The shaft takes the middle half of the height and reaches to 3/5 of the width, and the
        ' head spans the full height up to the tip at the right middle. For example, a box at 0,0
        ' of 100 by 40 gives (0,10), (60,10), (60,0), (100,20), (60,40), (60,30) and (0,30).
        Dim pts() As PointF = {New Point(CInt(mLinks), _
                                CInt(mHoogte / 4 + mTop)), New Point(CInt(mWijd / 5 * 3 + mLinks), _
                                CInt(mHoogte / 4 + mTop)), New Point(CInt(mWijd / 5 * 3 + mLinks), _
                                CInt(mTop)), New Point(CInt(mWijd + mLinks), _
                                CInt(mHoogte / 2 + mTop)), New Point(CInt(mWijd / 5 * 3 + mLinks), _
                                CInt(mHoogte + mTop)), New Point(CInt(mWijd / 5 * 3 + mLinks), _
                                CInt(mHoogte / 4 * 3 + mTop)), New Point(CInt(mLinks), _
                                CInt(mHoogte / 4 * 3 + mTop))}
        ' GDI+ rotates around the surface origin (0,0), not around the shape, so a nonzero Rotate
        ' also moves the arrow away from its box. The transform ends with the disposed Graphics
        ' and does not carry over to the next call.
        g.RotateTransform(m_Rotate)
        g.FillPolygon(objBrush, pts)
        g.DrawPolygon(objPen, pts)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
    Private Sub TekenPijlLinks(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        Dim Dikte As Single = m_LijnDikte
        If Dikte > 1 Then
            Dikte = 1
        End If
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' This is the mirror of the right arrow. The tip sits at the left middle, the head reaches
        ' to 2/5 of the width, and the shaft covers the middle half of the height out to the right
        ' edge.
        Dim pts() As PointF = {New Point(CInt(mLinks), _
                                CInt(mHoogte / 2 + mTop)), New Point(CInt(mWijd / 5 * 2 + mLinks), _
                                CInt(mTop)), New Point(CInt(mWijd / 5 * 2 + mLinks), _
                                CInt(mHoogte / 4 + mTop)), New Point(CInt(mWijd + mLinks), _
                                CInt(mHoogte / 4 + mTop)), New Point(CInt(mWijd + mLinks), _
                                CInt(mHoogte / 4 * 3 + mTop)), New Point(CInt(mWijd / 5 * 2 + mLinks), _
                                CInt(mHoogte / 4 * 3 + mTop)), New Point(CInt(mWijd / 5 * 2 + mLinks), _
                                CInt(mHoogte + mTop))}
        g.RotateTransform(m_Rotate)
        g.FillPolygon(objBrush, pts)
        g.DrawPolygon(objPen, pts)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
    Private Sub TekenPijlOmhoog(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        Dim Dikte As Single = m_LijnDikte
        If Dikte > 1 Then
            Dikte = 1
        End If
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' The head fills the top 2/5 of the height with its tip at the top centre, and the shaft
        ' spans the middle half of the width, from 1/4 to 3/4, down to the bottom.
        Dim pts() As PointF = {New Point(CInt(mLinks), _
                                CInt(mHoogte / 5 * 2 + mTop)), New Point(CInt(mWijd / 2 + mLinks), _
                                CInt(mTop)), New Point(CInt(mWijd + mLinks), _
                                CInt(mHoogte / 5 * 2 + mTop)), New Point(CInt(mWijd / 4 * 3 + mLinks), _
                                CInt(mHoogte / 5 * 2 + mTop)), New Point(CInt(mWijd / 4 * 3 + mLinks), _
                                CInt(mHoogte + mTop)), New Point(CInt(mWijd / 4 + mLinks), _
                                CInt(mHoogte + mTop)), New Point(CInt(mWijd / 4 + mLinks), _
                                CInt(mHoogte / 5 * 2 + mTop))}
        g.RotateTransform(m_Rotate)
        g.FillPolygon(objBrush, pts)
        g.DrawPolygon(objPen, pts)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
    Private Sub TekenPijlOmlaag(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        Dim Dikte As Single = m_LijnDikte
        If Dikte > 1 Then
            Dikte = 1
        End If
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' This is the vertical mirror of the up arrow. The shaft runs from the top to 3/5 of the
        ' height, and the head points down to the bottom centre.
        Dim pts() As PointF = {New Point(CInt(mLinks), _
                                CInt(mHoogte / 5 * 3 + mTop)), New Point(CInt(mWijd / 2 + mLinks), _
                                CInt(mHoogte + mTop)), New Point(CInt(mWijd + mLinks), _
                                CInt(mHoogte / 5 * 3 + mTop)), New Point(CInt(mWijd / 4 * 3 + mLinks), _
                                CInt(mHoogte / 5 * 3 + mTop)), New Point(CInt(mWijd / 4 * 3 + mLinks), _
                                CInt(mTop)), New Point(CInt(mWijd / 4 + mLinks), _
                                CInt(mTop)), New Point(CInt(mWijd / 4 + mLinks), _
                                CInt(mHoogte / 5 * 3 + mTop))}
        g.RotateTransform(m_Rotate)
        g.FillPolygon(objBrush, pts)
        g.DrawPolygon(objPen, pts)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenSter(ByVal sender As Object, ByVal mLinks As Single, ByVal mTop As Single, ByVal mWijd As Single, ByVal mHoogte As Single)
        Dim Dikte As Single = m_LijnDikte
        If Dikte > 1 Then
            Dikte = 1
        End If
        Dim g As Graphics = sender.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' The star is a ten-point outline, alternating outer tips and inner corners. For example,
        ' a box at 0,0 of 80 by 60 gives (0,20), (27,20), (40,0), (53,20), (80,20), (60,36),
        ' (70,60), (40,45), (10,60) and (20,36).
        Dim pts() As PointF = {New Point(CInt(mLinks), _
                                CInt(mHoogte / 3 + mTop)), New Point(CInt(mWijd / 3 + mLinks), _
                                CInt(mHoogte / 3 + mTop)), New Point(CInt(mWijd / 2 + mLinks), _
                                CInt(mTop)), New Point(CInt(mWijd / 3 * 2 + mLinks), _
                                CInt(mHoogte / 3 + mTop)), New Point(CInt(mWijd + mLinks), _
                                CInt(mHoogte / 3 + mTop)), New Point(CInt(mWijd / 4 * 3 + mLinks), _
                                CInt(mHoogte / 5 * 3 + mTop)), New Point(CInt(mWijd / 8 * 7 + mLinks), _
                                CInt(mHoogte + mTop)), New Point(CInt(mWijd / 2 + mLinks), _
                                CInt(mHoogte / 4 * 3 + mTop)), New Point(CInt(mWijd / 8 * 1 + mLinks), _
                                CInt(mHoogte + mTop)), New Point(CInt(mWijd / 4 * 1 + mLinks), _
                                CInt(mHoogte / 5 * 3 + mTop))}
        g.RotateTransform(m_Rotate)
        g.FillPolygon(objBrush, pts)
        g.DrawPolygon(objPen, pts)
        g.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
    ''' <summary>
    ''' vLinks and vTop place the top-left corner of the text. When vFontStyle is left out it is 0,
    ''' which is FontStyle.Regular, and the font family defaults to the string given in the
    ''' signature.
    ''' </summary>
    Public Sub ZetString(ByVal sender As Object, ByVal vStr As String, ByVal vLinks As Single, ByVal vTop As Single, ByVal vFontSize As Single, ByVal vFontKleur As Color, Optional ByVal vFontNaam As String = "courier new", Optional ByVal vFontStyle As FontStyle = Nothing)
        ' Only exactly 0 is swapped for 10; any other size is passed on to the Font constructor
        ' unchanged.
        If vFontSize = 0 Then vFontSize = 10
        Dim g As Graphics = sender.CreateGraphics
        Dim aFont As New Font(vFontNaam, vFontSize, vFontStyle)
        Dim objBrush As New SolidBrush(vFontKleur)
        g.DrawString(vStr, aFont, objBrush, vLinks, vTop)
        g.Dispose()
        objBrush.Dispose()
        aFont.Dispose()
    End Sub
End Class
