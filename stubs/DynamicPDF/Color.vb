' Stands in for ceTe.DynamicPDF's Color, RgbColor, Grayscale, WebColor, LineStyle and TextAlign.
Option Strict On

Namespace ceTe.DynamicPDF

    Public MustInherit Class Color
        ' Alpha 0 is no colour at all: nothing is painted with it.
        Friend A, R, G, B As Integer

        Friend Sub New(a As Integer, r As Integer, g As Integer, b As Integer)
            Me.A = a : Me.R = r : Me.G = g : Me.B = b
        End Sub
    End Class

    Public Class RgbColor
        Inherits Color
        Public Shared ReadOnly Black As New RgbColor(0, 0, 0)

        Private Sub New(r As Integer, g As Integer, b As Integer)
            MyBase.New(255, r, g, b)
        End Sub
    End Class

    Public Class Grayscale
        Inherits Color
        Public Shared ReadOnly Black As New Grayscale(0)

        Private Sub New(level As Integer)
            MyBase.New(255, level, level, level)
        End Sub
    End Class

    ' A .NET colour name ("LightBlue") or #RRGGBB. "nothing", an empty or an unknown name is no colour.
    Public Class WebColor
        Inherits Color

        Public Sub New(name As String)
            MyBase.New(0, 0, 0, 0)
            Dim n As String = If(name, "").Trim()
            If n = "" OrElse String.Equals(n, "nothing", StringComparison.OrdinalIgnoreCase) Then Return
            Dim c As System.Drawing.Color = System.Drawing.Color.FromName(n)
            If Not c.IsKnownColor AndAlso n.StartsWith("#") Then
                Try
                    c = System.Drawing.ColorTranslator.FromHtml(n)
                Catch ex As Exception
                    Return
                End Try
            End If
            A = c.A : R = c.R : G = c.G : B = c.B
        End Sub
    End Class

    Public Enum LineStyle
        Solid
    End Enum

    Public Enum TextAlign
        Left
        Center
    End Enum

End Namespace
