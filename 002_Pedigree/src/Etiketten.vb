' Prints labels through the VB6-compatible Printer, placing each label in a grid cell on the page.
' EtikInitBegin saves the printer's font, scale, paper and orientation settings, then loads the
' grid layout for the chosen kind of label. EtikDruk prints one label per call and runs
' EtikInitBegin itself on the first call; it starts a new page whenever the page is full.
' EtikInitEinde ends the document and puts the saved settings back. The layout and the label
' counter live in module fields between calls, so a print run must end with EtikInitEinde before
' another kind can be set up.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Module Etiketten

    ''' <summary>
    ''' Labels per page, set by EtikInitBegin; EtikDruk uses it for page breaks and grid positions.
    ''' </summary>
    Private EtikAantal As Integer
    Private OldFont As String
    Private OldFontSize As Single
    Private OldPaperSize As Integer
    Private OldScaleMode As Integer
    Private OldFontBold As Boolean
    Private Orient As Integer
    Private Bovenkant As Integer
    ''' <summary>
    ''' Distance between label rows, in millimetres because EtikInitBegin sets that scale mode.
    ''' </summary>
    Private SprongHoogte As Double
    Private SprongLinkerkant As Integer
    Private Banen As Integer
    Private LengteLijn As Integer
    Private EtikAantalLijnen As Integer
    ''' <summary>
    ''' Labels printed since the last EtikInitBegin.
    ''' </summary>
    Private Etikteller As Long
    ''' <summary>
    ''' True from EtikInitBegin until EtikInitEinde; EtikDruk checks it to decide whether to set up
    ''' first.
    ''' </summary>
    Private EtikResetVar As Boolean

    ''' <summary>
    ''' EtikLijn and vFontsize are read from index 1 to EtikAantalLijnen, so both need at least
    ''' EtikAantalLijnen + 1 elements. Arrays are references, so the caller sees its lines cleared
    ''' and its zero font sizes filled in.
    ''' </summary>
    Public Sub EtikDruk(ByVal EtikLijn() As String, ByVal Soort As Integer, ByVal vFontsize As Double())
        Dim Tel As Integer
        Dim Kolom As Integer
        Dim NewX As Integer
        Dim y As Double
        Dim Plaats As Integer
        Dim Fontsize As Double

        Fontsize = vFontsize(1)
        If Fontsize = 0 Then Fontsize = 10
        If EtikResetVar = False Then Etiketten.EtikInitBegin(Soort, vFontsize)

        ' A new page is started before the first label of every page after the first. For example,
        ' with 16 per page, Etikteller is 16 just before label 17.
        If (CDbl(Etikteller) / CDbl(EtikAantal)) = Int(CDbl(Etikteller) / CDbl(EtikAantal)) And Etikteller <> 0 Then
            Printer.NewPage()
        End If
        Etikteller = Etikteller + 1
        ' The expression reduces to Etikteller minus whole pages, that is, the position on the
        ' current page. With 24 per page, label 25 gives 1 and label 24 gives 0, which the next
        ' line turns into 24.
        Plaats = CInt(EtikAantal - (EtikAantal - Etikteller) - Int(CDbl(Etikteller) / CDbl(EtikAantal)) * EtikAantal)
        If Plaats = 0 Then Plaats = EtikAantal
        ' Row index is (Plaats - 1) \ Banen. For address labels (Banen 2), Plaats 5 is row 2, so y
        ' = 10 + 2 * 33.9 = 77.8 mm.
        y = Bovenkant + Int(CDbl(Plaats - 1) / CDbl(Banen)) * SprongHoogte
        ' Plaats 5 with 2 columns gives 5 Mod 2 - 1 = 0, the left column. Plaats 6 gives -1, which
        ' becomes the last column, at x = 105.
        Kolom = Plaats Mod Banen - 1
        If Kolom < 0 Then Kolom = Banen - 1
        NewX = Kolom * SprongLinkerkant

        Printer.CurrentY = CSng(y)
        For Tel = 1 To EtikAantalLijnen
            If vFontsize(Tel) = 0 Then vFontsize(Tel) = Fontsize
            Printer.CurrentX = NewX
            Printer.FontSize = CSng(vFontsize(Tel))
            ' Padding with spaces and then cutting to LengteLijn gives every line the same width,
            ' and longer text is cut off.
            Printer.Print(Left(EtikLijn(Tel) & Space(50), LengteLijn))
            EtikLijn(Tel) = ""
        Next Tel
    End Sub

    ''' <summary>
    ''' The old settings are saved before anything is changed, so that EtikInitEinde can put them
    ''' back. Millimetre scale makes Bovenkant and the Sprong values millimetres. Kinds 0 and 2
    ''' share one layout. Any other Soort outside 0 to 4 leaves the layout fields as they were.
    ''' </summary>
    Public Sub EtikInitBegin(ByVal Soort As Integer, ByVal vFontsize As Double())
        OldFont = Printer.FontName
        OldFontSize = Printer.FontSize
        OldFontBold = Printer.FontBold
        OldPaperSize = Printer.PaperSize
        OldScaleMode = Printer.ScaleMode
        Orient = Printer.Orientation


        Printer.ScaleMode = CShort(ScaleModeConstants.vbMillimeters)
        Printer.FontName = "courier new"
        Printer.FontBold = True
        Printer.FontSize = 10
        Printer.Orientation = CShort(PrinterObjectConstants.vbPRORPortrait)
        Select Case Soort
            Case 1           'Adresetiketten
                Banen = 2
                Bovenkant = 10
                SprongHoogte = 33.9
                SprongLinkerkant = 105
                LengteLijn = 46
                EtikAantal = 16
                Printer.PaperSize = 9       'A4
                EtikAantalLijnen = 7
            Case 0, 2        'Loodsetiketten
                Banen = 3
                Bovenkant = 10
                SprongHoogte = 33.9
                SprongLinkerkant = 70
                LengteLijn = 29
                EtikAantal = 24
                Printer.PaperSize = 9       'A4
                EtikAantalLijnen = 7
            Case 3          'Envelop
                Banen = 1
                Bovenkant = 10
                SprongHoogte = 33.9
                ' There is only one column here, so Kolom is always 0 and this distance never
                ' moves the text.
                SprongLinkerkant = 1650
                LengteLijn = 40
                EtikAantal = 8
                Printer.PaperSize = 9       'A4
                EtikAantalLijnen = 5
            Case 4   'discoset
                Banen = 5
                Bovenkant = 0
                SprongHoogte = 25.5
                SprongLinkerkant = 67
                LengteLijn = 28
                EtikAantal = 45
                ' Only this kind also sets the printer's width and height.
                Printer.PaperSize = 256
                Printer.Width = 24000
                Printer.Height = 13200
                EtikAantalLijnen = 5
        End Select
        Printer.CurrentY = Bovenkant
        Printer.CurrentX = 0
        Etikteller = 0
        EtikResetVar = True
    End Sub
    ''' <summary>
    ''' Does nothing unless a run was set up, so a second call is harmless. Font and scale are
    ''' restored before EndDoc, and paper size and orientation after it. Clearing the flag makes the
    ''' next EtikDruk set up again.
    ''' </summary>
    Public Sub EtikInitEinde()
        If EtikResetVar = True Then
            Printer.FontSize = OldFontSize
            Printer.FontBold = OldFontBold
            Printer.FontName = OldFont
            Printer.ScaleMode = CShort(OldScaleMode)
            Printer.EndDoc()
            Printer.PaperSize = CShort(OldPaperSize)
            Printer.Orientation = CShort(Orient)
            EtikResetVar = False
        End If
    End Sub

End Module
