' Stands in for ceTe.DynamicPDF's Document, Page, PageDimensions, PageSize and PageOrientation.
' The pages are kept as given and written with PDFsharp when Draw is called.
Option Strict On

Imports System.Collections.Generic
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace ceTe.DynamicPDF

    Public Enum PageSize
        Letter
        Legal
        A4
    End Enum

    Public Enum PageOrientation
        Portrait
        Landscape
    End Enum

    Public Class Document
        Public ReadOnly Property Pages As New List(Of Page)

        ' No key is needed and nothing is registered.
        Public Shared Sub AddLicense(licenseKey As String)
        End Sub

        ' Writes the pages, in the order added, to the PDF file fileName.
        Public Sub Draw(fileName As String)
            Fonts.Install()
            Using pdf As New PdfDocument()
                For Each p As Page In Pages
                    Dim pdfPage As PdfPage = pdf.AddPage()
                    pdfPage.Width = XUnit.FromPoint(p.Width)
                    pdfPage.Height = XUnit.FromPoint(p.Height)
                    Using g As XGraphics = XGraphics.FromPdfPage(pdfPage)
                        For Each e As PageElements.PageElement In p.Elements
                            e.Draw(g, p.Dimensions.LeftMargin, p.Dimensions.TopMargin, 1.0)
                        Next
                    End Using
                Next
                pdf.Save(fileName)
            End Using
        End Sub
    End Class

    Public Class Page
        Public ReadOnly Property Dimensions As New PageDimensions
        Public ReadOnly Property Elements As New List(Of PageElements.PageElement)
        Friend ReadOnly Width As Double
        Friend ReadOnly Height As Double

        Public Sub New(size As PageSize, orientation As PageOrientation)
            Select Case size
                Case PageSize.Legal : Width = 612 : Height = 1008
                Case PageSize.A4 : Width = 595.28 : Height = 841.89
                Case Else : Width = 612 : Height = 792
            End Select
            If orientation = PageOrientation.Landscape Then
                Dim w As Double = Width
                Width = Height
                Height = w
            End If
        End Sub
    End Class

    ' Margins in points. Element positions are measured from the top-left corner inside them.
    Public Class PageDimensions
        Friend LeftMargin, TopMargin, RightMargin, BottomMargin As Single

        Public Sub SetMargins(left As Single, top As Single, right As Single, bottom As Single)
            LeftMargin = left
            TopMargin = top
            RightMargin = right
            BottomMargin = bottom
        End Sub
    End Class

End Namespace
