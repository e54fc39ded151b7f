' Draws one chosen shape on its own surface each time it paints: a horizontal or vertical line, a
' rectangle, a circle, one of four arrows or a star. It also passes mouse clicks on as TekenClick.
' Tekening picks the shape, LijnColor and LijnDikte set the pen, and OpvullingColor sets the fill.
' Paint reads these and hands off to one drawing routine. Each routine sizes its shape from the
' current Width and Height, creates its own Graphics, pen and, for filled shapes, brush, draws,
' and disposes them.
Option Explicit On
Option Strict On

Public Class Teken

    Enum dtTekening As Integer
        Niets = 0
        LijnHorizontaal = 1
        LijnVerticaal = 2
        LijnDiagonaal = 3
        Rechthoek = 5
        Cirkel = 6
        PijlRechts = 9
        PijlLinks = 10
        PijlOmhoog = 11
        PijlOmlaag = 12
        Ster = 13
    End Enum

#Region "Event"

    ''' <summary>
    ''' Raised from the control's own MouseClick handler with the same sender and mouse arguments,
    ''' so subscribers receive the click position and button.
    ''' </summary>
    Public Event TekenClick(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

#End Region

#Region "Property"

    ''' <summary>
    ''' Starts as a horizontal line, so a new instance draws a 2-wide black line until Tekening is
    ''' set.
    ''' </summary>
    Dim m_Tekening As dtTekening = dtTekening.LijnHorizontaal
    ''' <summary>
    ''' Pen width for every shape. The line routines overwrite it with 2 when it is smaller, so a
    ''' value below 2 does not survive the first paint of a line.
    ''' </summary>
    Dim m_LijnDikte As Int16 = 2
    Dim m_LijnColor As Color = Color.Black
    ''' <summary>
    ''' Has no initializer, so fills use the default Color value until OpvullingColor is set.
    ''' </summary>
    Dim m_OpvullingColor As Color
    ''' <summary>
    ''' Angle in degrees passed to RotateTransform, used only by TekenSter; no property in this file
    ''' sets it.
    ''' </summary>
    Dim m_Rotate As Int16 = 0

    Public Property OpvullingColor() As Color
        Get
            Return m_OpvullingColor
        End Get
        Set(ByVal value As Color)
            m_OpvullingColor = value
        End Set
    End Property
    Public Property LijnColor() As Color
        Get
            Return m_LijnColor
        End Get
        Set(ByVal value As Color)
            m_LijnColor = value
        End Set
    End Property
    Public Property LijnDikte() As Int16
        Get
            Return m_LijnDikte
        End Get
        Set(ByVal value As Int16)
            m_LijnDikte = value
        End Set
    End Property
    Public Property Tekening() As dtTekening
        Get
            Return m_Tekening
        End Get
        Set(ByVal value As dtTekening)
            m_Tekening = value
        End Set
    End Property

#End Region

#Region "Subs"
    Private Sub Teken_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        RaiseEvent TekenClick(sender, e)
    End Sub

    ''' <summary>
    ''' Each paint forces a transparent background and then runs at most one routine, because the
    ''' tests on m_Tekening exclude each other. Niets, LijnDiagonaal or any value without a test
    ''' leaves the surface blank.
    ''' </summary>
    Private Sub Teken_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.BackColor = Color.Transparent
        If m_Tekening = dtTekening.LijnHorizontaal Then
            TekenLijnHorizontaal()
        End If
        If m_Tekening = dtTekening.LijnVerticaal Then
            TekenLijnVerticaal()
        End If
        If m_Tekening = dtTekening.Rechthoek Then
            TekenRechthoek()
        End If
        If m_Tekening = dtTekening.Cirkel Then
            TekenCirkel()
        End If
        If m_Tekening = dtTekening.PijlRechts Then
            TekenPijlRechts()
        End If
        If m_Tekening = dtTekening.PijlLinks Then
            TekenPijlLinks()
        End If
        If m_Tekening = dtTekening.PijlOmhoog Then
            TekenPijlOmhoog()
        End If
        If m_Tekening = dtTekening.PijlOmlaag Then
            TekenPijlOmlaag()
        End If
        If m_Tekening = dtTekening.Ster Then
            TekenSter()
        End If
    End Sub

    ''' <summary>
    ''' Draws along the top edge at y = 0. The pen is centred on that line, so about half its width
    ''' falls inside the control, and the height is then cut to match. Example: LijnDikte 5 gives
    ''' CInt(3.5) = 4, and LijnDikte 3 gives CInt(2.5) = 2, because CInt rounds halves to even.
    ''' </summary>
    Private Sub TekenLijnHorizontaal()

        ' Writes back to the field, not to a local, so the raised width persists for later paints
        ' and for other shapes.
        If (m_LijnDikte < 2) Then
            m_LijnDikte = 2
        End If

        Dim Breedte As Integer = Me.Width
        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        Graphic.DrawLine(objPen, 0, 0, Breedte, 0)
        Me.Height = CInt(m_LijnDikte / 2 + 1)
        Graphic.Dispose()
        objPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the line down the left edge at x = 0 and then sets the width to half the pen. Example:
    ''' LijnDikte 2 gives 1, and LijnDikte 5 gives CInt(2.5) = 2.
    ''' </summary>
    Private Sub TekenLijnVerticaal()

        If (m_LijnDikte < 2) Then
            m_LijnDikte = 2
        End If

        Dim Hoogte As Integer = Me.Height
        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        Graphic.DrawLine(objPen, 0, 0, 0, Hoogte)
        Me.Width = CInt((m_LijnDikte / 2))
        Graphic.Dispose()
        objPen.Dispose()
    End Sub

    Private Sub TekenRechthoek()
        ' One less than the client size because the outline drawn by DrawRectangle covers width +
        ' 1 pixels; without this the right and bottom edges would fall outside.
        Dim Breedte As Integer = Me.Width - 1
        Dim Hoogte As Integer = Me.Height - 1

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        Dim Vierkant As New Rectangle(0, 0, Breedte, Hoogte)
        ' Fill first, then outline, so the border is painted over the edge of the fill.
        Graphic.FillRectangle(objBrush, Vierkant)
        Graphic.DrawRectangle(objPen, Vierkant)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenCirkel()
        ' Leaves two pixels of margin, then insets the rectangle by half the pen on each side so
        ' the centred stroke stays visible. Example: Width and Height 100 with LijnDikte 4 give
        ' Breedte 98 and a box at (2,2) of 94 by 94.
        Dim Breedte As Integer = Me.Width - 2
        Dim Hoogte As Integer = Me.Height - 2

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, m_LijnDikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        Dim Cirkel As New Rectangle(CInt(m_LijnDikte / 2), CInt(m_LijnDikte / 2), CInt(Breedte - m_LijnDikte), CInt(Hoogte - m_LijnDikte))
        Graphic.FillEllipse(objBrush, Cirkel)
        Graphic.DrawEllipse(objPen, Cirkel)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenPijlRechts()
        ' The arrows and the star are outlined at most 1 wide; LijnDikte keeps its value.
        Dim Dikte As Int16 = m_LijnDikte
        If (Dikte > 1) Then
            Dikte = 1
        End If
        Dim Breedte As Integer = Me.Width - 2
        Dim Hoogte As Integer = Me.Height - 2

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' Seven points: the shaft runs between a quarter and three quarters of the height, and the
        ' head runs from three fifths of the width to the tip at the right middle. Example: Width
        ' 102 and Height 42 give (0,10),(60,10),(60,0),(100,20),(60,40),(60,30),(0,30). Point
        ' values widen to PointF implicitly.
        Dim Pijl() As PointF = New PointF() {New Point(0, CInt(Hoogte / 4)), New Point(CInt((Breedte / 5) * 3), CInt(Hoogte / 4)), New Point(CInt((Breedte / 5) * 3), 0), New Point(Breedte, CInt(Hoogte / 2)), New Point(CInt((Breedte / 5) * 3), Hoogte), New Point(CInt((Breedte / 5) * 3), CInt((Hoogte / 4) * 3)), New Point(0, CInt((Hoogte / 4) * 3))}
        Graphic.FillPolygon(objBrush, Pijl)
        Graphic.DrawPolygon(objPen, Pijl)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenPijlLinks()
        Dim Dikte As Int16 = m_LijnDikte
        If (Dikte > 1) Then
            Dikte = 1
        End If
        Dim Breedte As Integer = Me.Width - 2
        Dim Hoogte As Integer = Me.Height - 2

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' Mirror of PijlRechts: the tip sits at the left middle, the head spans the left two
        ' fifths, and the shaft runs from there out to Breedte.
        Dim Pijl() As PointF = New PointF() {New Point(0, CInt(Hoogte / 2)), New Point(CInt((Breedte / 5) * 2), 0), New Point(CInt((Breedte / 5) * 2), CInt(Hoogte / 4)), New Point(Breedte, CInt(Hoogte / 4)), New Point(Breedte, CInt((Hoogte / 4) * 3)), New Point(CInt((Breedte / 5) * 2), CInt((Hoogte / 4) * 3)), New Point(CInt((Breedte / 5) * 2), Hoogte)}
        Graphic.FillPolygon(objBrush, Pijl)
        Graphic.DrawPolygon(objPen, Pijl)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenPijlOmhoog()
        Dim Dikte As Int16 = m_LijnDikte
        If (Dikte > 1) Then
            Dikte = 1
        End If
        Dim Breedte As Integer = Me.Width - 2
        Dim Hoogte As Integer = Me.Height - 2

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' The head fills the top two fifths across the full width, with its tip at the top centre.
        ' The shaft runs between a quarter and three quarters of the width down to the bottom.
        Dim Pijl() As PointF = New PointF() {New Point(0, CInt((Hoogte / 5) * 2)), New Point(CInt((Breedte / 2)), 0), New Point(Breedte, CInt((Hoogte / 5) * 2)), New Point(CInt((Breedte / 4) * 3), CInt((Hoogte / 5) * 2)), New Point(CInt((Breedte / 4) * 3), Hoogte), New Point(CInt((Breedte / 4)), Hoogte), New Point(CInt((Breedte / 4)), CInt((Hoogte / 5) * 2))}
        Graphic.FillPolygon(objBrush, Pijl)
        Graphic.DrawPolygon(objPen, Pijl)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenPijlOmlaag()
        Dim Dikte As Int16 = m_LijnDikte
        If (Dikte > 1) Then
            Dikte = 1
        End If
        Dim Breedte As Integer = Me.Width - 2
        Dim Hoogte As Integer = Me.Height - 2

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' Upside-down form of PijlOmhoog: the shaft hangs from the top, and the head fills the
        ' lower two fifths with its tip at the bottom centre.
        Dim Pijl() As PointF = New PointF() {New Point(0, CInt((Hoogte / 5) * 3)), New Point(CInt(Breedte / 2), Hoogte), New Point(Breedte, CInt((Hoogte / 5) * 3)), New Point(CInt((Breedte / 4) * 3), CInt((Hoogte / 5) * 3)), New Point(CInt((Breedte / 4) * 3), 0), New Point(CInt((Breedte / 4)), 0), New Point(CInt((Breedte / 4)), CInt((Hoogte / 5) * 3))}
        Graphic.FillPolygon(objBrush, Pijl)
        Graphic.DrawPolygon(objPen, Pijl)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub

    Private Sub TekenSter()
        Dim Dikte As Int16 = m_LijnDikte
        If (Dikte > 1) Then
            Dikte = 1
        End If
        Dim Breedte As Integer = Me.Width - 2
        Dim Hoogte As Integer = Me.Height - 2

        Dim Graphic As Graphics = Me.CreateGraphics
        Dim objPen As New Pen(m_LijnColor, Dikte)
        Dim objBrush As New SolidBrush(m_OpvullingColor)
        ' Ten points alternating between outer tip and inner corner, starting at the left arm and
        ' going clockwise on screen. Example: Breedte 80 and Hoogte 60 give
        ' (0,20),(27,20),(40,0),(53,20),(80,20),(60,36),(70,60),(40,45),(10,60),(20,36).
        Dim Ster() As PointF = New PointF() {New Point(0, CInt(Hoogte / 3)), _
                                           New Point(CInt(Breedte / 3), CInt(Hoogte / 3)), _
                                           New Point(CInt(Breedte / 2), 0), _
                                           New Point(CInt((Breedte / 3) * 2), CInt(Hoogte / 3)), _
                                           New Point(Breedte, CInt(Hoogte / 3)), _
                                           New Point(CInt((Breedte / 4) * 3), CInt((Hoogte / 5) * 3)), _
                                           New Point(CInt((Breedte / 8) * 7), Hoogte), _
                                           New Point(CInt(Breedte / 2), CInt((Hoogte / 4) * 3)), _
                                           New Point(CInt((Breedte / 8) * 1), Hoogte), _
                                           New Point(CInt((Breedte / 4) * 1), CInt((Hoogte / 5) * 3))}
        ' Rotates by m_Rotate degrees around the top-left corner of the surface, not around the
        ' star's centre. It must come before the fill and outline to affect them.
        Graphic.RotateTransform(m_Rotate)
        Graphic.FillPolygon(objBrush, Ster)
        Graphic.DrawPolygon(objPen, Ster)
        Graphic.Dispose()
        objPen.Dispose()
        objBrush.Dispose()
    End Sub
#End Region

End Class
