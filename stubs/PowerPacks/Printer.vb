' Stands in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, the VB6-style
' Printer object of the PowerPacks library, which is not available here. Written from the program's
' callers (Init.Printen, Etiketten, FrmAdressen, FrmKweek, FrmSnelheid), with only the members they
' use. Print keeps the text, page by page, at CurrentX/CurrentY (in ScaleMode units, twips by
' default) in the current font; EndDoc hands the pages to a System.Drawing.Printing.PrintDocument,
' shown in a PrintPreviewDialog for PrintToPreview (whose Print button prints them) and sent to the
' default printer otherwise.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Class Printer

        ' Windows paper numbers (as in System.Drawing.Printing.PaperKind) that get special handling.
        Private Const PaperUser As Short = 256
        Private Const TwipsPerHundredthInch As Single = 14.4F

        ''' <summary>One Print call: position in points from the page's top-left, and its font.</summary>
        Private Class TextItem
            Public X As Single
            Public Y As Single
            Public Text As String
            Public FontName As String
            Public FontSize As Single
            Public Bold As Boolean
        End Class

        Private ReadOnly _pages As New List(Of List(Of TextItem)) From {New List(Of TextItem)}
        Private _x As Single             ' points
        Private _y As Single             ' points
        Private _scaleMode As Short = ScaleModeConstants.vbTwips
        Private _paperSize As Short      ' 0: the printer's own default paper
        Private _width As Integer        ' twips, used with PaperSize 256
        Private _height As Integer       ' twips, used with PaperSize 256

        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property FontName As String = "Courier New"
        Public Property FontSize As Single = 10
        Public Property FontBold As Boolean
        Public Property Orientation As Short = PrinterObjectConstants.vbPRORPortrait

        ''' <summary>Units of CurrentX and CurrentY; a ScaleModeConstants value.</summary>
        Public Property ScaleMode As Short
            Get
                Return _scaleMode
            End Get
            Set(value As Short)
                PointsPerUnit(value) ' rejects modes it cannot convert
                _scaleMode = value
            End Set
        End Property

        Public Property CurrentX As Single
            Get
                Return _x / PointsPerUnit(_scaleMode)
            End Get
            Set(value As Single)
                _x = value * PointsPerUnit(_scaleMode)
            End Set
        End Property

        Public Property CurrentY As Single
            Get
                Return _y / PointsPerUnit(_scaleMode)
            End Get
            Set(value As Single)
                _y = value * PointsPerUnit(_scaleMode)
            End Set
        End Property

        ''' <summary>
        ''' Windows paper number: 9 is A4, 1 Letter, 256 a user size taken from Width and Height.
        ''' Until set it reads as the default printer's paper.
        ''' </summary>
        Public Property PaperSize As Short
            Get
                If _paperSize <> 0 Then Return _paperSize
                Try
                    Return KindOf(New PrinterSettings().DefaultPageSettings.PaperSize)
                Catch ex As InvalidPrinterException
                    Return 0
                End Try
            End Get
            Set(value As Short)
                _paperSize = value
            End Set
        End Property

        ''' <summary>Page width in twips whatever the ScaleMode; setting it counts with PaperSize 256.</summary>
        Public Property Width As Integer
            Get
                Return PageTwips(True)
            End Get
            Set(value As Integer)
                _width = value
            End Set
        End Property

        ''' <summary>Page height in twips whatever the ScaleMode; setting it counts with PaperSize 256.</summary>
        Public Property Height As Integer
            Get
                Return PageTwips(False)
            End Get
            Set(value As Integer)
                _height = value
            End Set
        End Property

        ''' <summary>
        ''' Prints the items one after the other at CurrentX/CurrentY, then moves to the start of the
        ''' next line like VB6's Print: CurrentX back to 0, CurrentY down by the font's line height.
        ''' </summary>
        Public Sub Print(ParamArray args As Object())
            Dim text As String = String.Concat(If(args, New Object() {}))
            If text <> "" Then
                _pages(_pages.Count - 1).Add(New TextItem With {
                    .X = _x, .Y = _y, .Text = text,
                    .FontName = FontName, .FontSize = FontSize, .Bold = FontBold})
            End If
            Using f As Font = MakeFont(FontName, FontSize, FontBold)
                _y += f.GetHeight(72.0F)
            End Using
            _x = 0
        End Sub

        ''' <summary>Ends the current page; the next Print goes at the top-left of a new one.</summary>
        Public Sub NewPage()
            _pages.Add(New List(Of TextItem))
            _x = 0
            _y = 0
        End Sub

        ''' <summary>
        ''' Sends the pages printed since the last EndDoc to PrintAction's destination and starts
        ''' afresh. Does nothing when nothing was printed. A last page left empty by NewPage is dropped.
        ''' </summary>
        Public Sub EndDoc()
            Dim pages As New List(Of List(Of TextItem))(_pages)
            _pages.Clear()
            _pages.Add(New List(Of TextItem))
            _x = 0
            _y = 0
            If pages.Count > 1 AndAlso pages(pages.Count - 1).Count = 0 Then pages.RemoveAt(pages.Count - 1)
            If Not pages.Exists(Function(p) p.Count > 0) Then Return

            Using doc As New PrintDocument()
                doc.DefaultPageSettings.Landscape = (Orientation = PrinterObjectConstants.vbPRORLandscape)
                Dim paper As Global.System.Drawing.Printing.PaperSize = ChosenPaper(doc.PrinterSettings)
                If paper IsNot Nothing Then doc.DefaultPageSettings.PaperSize = paper

                Dim index As Integer = 0
                AddHandler doc.BeginPrint, Sub(s, e) index = 0
                AddHandler doc.PrintPage, Sub(s, e)
                                              DrawPage(e.Graphics, pages(index), doc.PrintController.IsPreview)
                                              index += 1
                                              e.HasMorePages = index < pages.Count
                                          End Sub

                Dim printen As Action = Sub()
                                            doc.PrintController = New StandardPrintController()
                                            doc.Print()
                                        End Sub
                If PrintAction = PrintAction.PrintToPreview Then
                    Using dlg As New PrintPreviewDialog()
                        dlg.Document = doc
                        ' Mono's preview only writes "do print here" for its Print button, the first of
                        ' its tool bar; here that button prints the pages as a Windows preview does.
                        For Each bar As ToolBar In dlg.Controls.OfType(Of ToolBar)()
                            AddHandler bar.ButtonClick, Sub(s, e) If e.Button Is bar.Buttons(0) Then printen()
                        Next
                        dlg.ShowDialog()
                    End Using
                Else
                    printen()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Mono draws a preview page on a bitmap of 100 pixels an inch and a printed page in points, but
        ''' converts GraphicsUnit.Point for neither, and sizes a Point font at the screen's 96 dpi. So the
        ''' page is drawn in pixels scaled to points, with the fonts in those (world) units.
        ''' </summary>
        Private Shared Sub DrawPage(g As Graphics, items As List(Of TextItem), preview As Boolean)
            g.PageUnit = GraphicsUnit.Pixel
            If preview Then g.ScaleTransform(100.0F / 72.0F, 100.0F / 72.0F)
            For Each item As TextItem In items
                Using f As Font = MakeFont(item.FontName, item.FontSize, item.Bold, GraphicsUnit.World)
                    g.DrawString(item.Text, f, Brushes.Black, item.X, item.Y, StringFormat.GenericTypographic)
                End Using
            Next
        End Sub

        Private Shared Function MakeFont(name As String, size As Single, bold As Boolean, Optional unit As GraphicsUnit = GraphicsUnit.Point) As Font
            If String.IsNullOrWhiteSpace(name) Then name = "Courier New"
            If size <= 0 Then size = 10
            Return New Font(name, size, If(bold, FontStyle.Bold, FontStyle.Regular), unit)
        End Function

        Private Shared Function PointsPerUnit(mode As Short) As Single
            Select Case mode
                Case ScaleModeConstants.vbTwips : Return 1.0F / 20.0F
                Case ScaleModeConstants.vbPoints : Return 1.0F
                Case ScaleModeConstants.vbInches : Return 72.0F
                Case ScaleModeConstants.vbMillimeters : Return 72.0F / 25.4F
                Case ScaleModeConstants.vbCentimeters : Return 72.0F / 2.54F
                Case Else : Throw New ArgumentException("ScaleMode " & mode & " is not supported.")
            End Select
        End Function

        ''' <summary>The paper for PaperSize, or Nothing to keep the printer's default.</summary>
        Private Function ChosenPaper(settings As PrinterSettings) As Global.System.Drawing.Printing.PaperSize
            If _paperSize = PaperUser Then
                If _width <= 0 OrElse _height <= 0 Then Return Nothing
                Return New Global.System.Drawing.Printing.PaperSize("Custom",
                    CInt(_width / TwipsPerHundredthInch), CInt(_height / TwipsPerHundredthInch))
            End If
            If _paperSize = 0 Then Return Nothing
            For Each p As Global.System.Drawing.Printing.PaperSize In settings.PaperSizes
                If KindOf(p) = _paperSize Then Return p
            Next
            ' Not listed by the printer: one of the common sizes, or else the printer's default.
            For Each k As Integer() In KnownPapers
                If k(0) = _paperSize Then Return New Global.System.Drawing.Printing.PaperSize(CType(k(0), PaperKind).ToString(), k(1), k(2))
            Next
            Return Nothing
        End Function

        ' Kind, width and height (hundredths of an inch) of the common papers.
        Private Shared ReadOnly KnownPapers As Integer()() = {
            New Integer() {PaperKind.A4, 827, 1169},
            New Integer() {PaperKind.Letter, 850, 1100},
            New Integer() {PaperKind.Legal, 850, 1400}}

        ''' <summary>
        ''' The paper's Windows number. Mono reports a printer's papers as Custom from the second
        ''' PrinterSettings on, so those are recognised by their dimensions.
        ''' </summary>
        Private Shared Function KindOf(p As Global.System.Drawing.Printing.PaperSize) As Short
            If p.Kind <> PaperKind.Custom Then Return CShort(p.Kind)
            For Each k As Integer() In KnownPapers
                If Math.Abs(p.Width - k(1)) <= 2 AndAlso Math.Abs(p.Height - k(2)) <= 2 Then Return CShort(k(0))
            Next
            Return 0
        End Function

        Private Function PageTwips(wide As Boolean) As Integer
            Dim w As Single, h As Single
            If _paperSize = PaperUser AndAlso _width > 0 AndAlso _height > 0 Then
                w = _width
                h = _height
            Else
                Try
                    Dim settings As New PrinterSettings()
                    Dim paper As Global.System.Drawing.Printing.PaperSize = If(ChosenPaper(settings), settings.DefaultPageSettings.PaperSize)
                    w = paper.Width * TwipsPerHundredthInch
                    h = paper.Height * TwipsPerHundredthInch
                Catch ex As InvalidPrinterException
                    Return 0
                End Try
            End If
            If Orientation = PrinterObjectConstants.vbPRORLandscape Then
                Dim t As Single = w : w = h : h = t
            End If
            Return CInt(If(wide, w, h))
        End Function

    End Class

End Namespace
