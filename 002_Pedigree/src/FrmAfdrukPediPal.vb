' Builds a pigeon's pedigree chart, palmares list or one-page card as a PDF with ceTe DynamicPDF,
' or exports the pedigree's birds as XML. Start picks the output from a number, then disposes and
' closes the form, so each instance serves one request. For the chart, vulringen walks the vader
' and moeder links in duiven into numbered slots, and ZetKaders and ZetPedigree place boxes and
' text at positions derived from those same slot numbers. Leesduif loads one bird into shared
' Duif* fields that each routine reads right after calling it, and PrintPDF writes all text onto
' the current MyPage in the shared FontType.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Public Class FrmAfdrukPediPal

    ''' <summary>
    ''' Page that PrintPDF and every image, line and box call add to; each routine that starts a
    ''' page replaces it, so later elements land on the newest page.
    ''' </summary>
    Private MyPage As Page
    ''' <summary>
    ''' Document holding every page of one request; each Druk routine creates it anew and writes it
    ''' with Draw.
    ''' </summary>
    Private PDFDocument As Document
    ''' <summary>
    ''' Font used by every PrintPDF call. OpmaakPDFPedigree may set it from Paramet(9), and the
    ''' palmares and fiche headers switch it to CourierBold, which then stays for the rest of the
    ''' document.
    ''' </summary>
    Private FontType As Font = ceTe.DynamicPDF.Font.TimesRoman

    '= Declaraties
    Dim RingnummerDuif As String
    Dim WatAfdrukken As Int16
    ''' <summary>
    ''' Set True only by the routines that finish a page layout; the Druk routines write and open
    ''' the PDF only when it is True. It is never reset, so in DrukBeide the pedigree page alone is
    ''' still written when the palmares has no flights.
    ''' </summary>
    Dim Ietsgedrukt As Boolean = False

    ''' <summary>
    ''' Ring numbers of the chart by slot: 1 is the pigeon, and the father and mother of slot n sit
    ''' in 2n and 2n + 1, so slot 5 has its parents in 10 and 11. Slots 1 to 31 are used and slot 0
    ''' is never touched.
    ''' </summary>
    Dim opzoekring(32) As String
    ''' <summary>
    ''' Box colour text per slot, filled in step with opzoekring; vulringen presets every slot to
    ''' Info, which ZetKaders treats as having no colour of its own.
    ''' </summary>
    Dim KleurPrestatie(32) As String

    ''' <summary>
    ''' The Duif* fields hold the one bird last read by Leesduif; every call overwrites them, so a
    ''' caller must use them before the next Leesduif.
    ''' </summary>
    Dim DuifRing As String
    Dim DuifNaam As String
    Dim DuifGeslacht As String
    Dim DuifKleur As String
    Dim DuifVader As String
    Dim DuifMoeder As String
    ''' <summary>
    ''' Indices 1 to 15 hold prestatie1 to prestatie15; index 0 is unused.
    ''' </summary>
    Dim DuifPres(15) As String
    Dim DuifVerkocht As String
    Dim DuifVerkochtDatum As String
    Dim DuifAangekocht As String
    Dim DuifAangekochtDatum As String
    Dim DuifEigenkweek As String
    Dim DuifOphok As String
    Dim Duifkweekduif As String
    Dim DuifLand As String
    Dim DuifFoto1Bestand As String
    Dim DuifFoto2bestand As String
    Dim DuifInfo As String
    Dim DuifKleurPrestatie As String = ""

    ''' <summary>
    ''' Photo file names of the pigeon's father and mother, taken from their foto1 column in
    ''' vulringen and placed by ZetFotoVaderMoeder.
    ''' </summary>
    Dim FotoVaderBestand As String
    Dim FotoMoederbestand As String
    ''' <summary>
    ''' Vertical scale of the chart, set from Paramet(3) in OpmaakPDFPedigree; Y positions and box
    ''' heights in ZetKaders, ZetPedigree and ZetFotoVaderMoeder are multiplied by it before Offset
    ''' is added.
    ''' </summary>
    Dim Intrekking As Double = 1.0

    ''' <summary>
    ''' vWatAfdrukken 1 runs DrukPedigree, 2 DrukPalmares, 3 DrukBeide, 4 DrukFiche and 5 MaakXML;
    ''' any other value produces nothing. FrmParamet.LeesParameters is called before any branch, and
    ''' the layout routines then read InitPedigree.Paramet and ParaBool.
    ''' </summary>
    Public Sub Start(ByVal vRingnummerDuif As String, ByVal vWatAfdrukken As Int16)
        RingnummerDuif = vRingnummerDuif
        WatAfdrukken = vWatAfdrukken

        Call FrmParamet.LeesParameters()
        If WatAfdrukken = 1 Then Call DrukPedigree()
        If WatAfdrukken = 2 Then Call DrukPalmares()
        If WatAfdrukken = 3 Then Call DrukBeide()
        If WatAfdrukken = 4 Then Call DrukFiche()
        If WatAfdrukken = 5 Then Call MaakXML()

        ' The form is disposed and closed after the one output, so each request needs a new
        ' instance.
        Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Starts a fresh document, lays out the pedigree page and, once a page exists, writes it to
    ''' InitPedigree.Pat under the ring-based name with Ped.pdf appended.
    ''' </summary>
    Private Sub DrukPedigree()
        Dim vBestand As String


        PDFDocument = New Document
        Call OpmaakPDFPedigree()

        If Ietsgedrukt = True Then
            ' Trim acts on the path and name before the suffix is appended, so leading and
            ' trailing spaces of that part are dropped.
            vBestand = Trim(InitPedigree.Pat & Init.GoedeBestandsnaam(RingnummerDuif, False)) & "Ped.pdf"
            Try
                PDFDocument.Draw(vBestand)
                ' Opens the PDF with the program Windows associates with .pdf, once it is written.
                System.Diagnostics.Process.Start(vBestand)
            Catch ex As Exception
                ' A failure in Draw or in opening the file only shows its message; if Draw already
                ' succeeded, the PDF stays on disk.
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same flow as DrukPedigree with the palmares layout and the Pal.pdf suffix; when the pigeon
    ''' has no flights, Ietsgedrukt stays False and no file is written.
    ''' </summary>
    Private Sub DrukPalmares()
        Dim vBestand As String

        PDFDocument = New Document
        Call OpmaakPDFPalmares()

        If Ietsgedrukt = True Then
            vBestand = Trim(InitPedigree.Pat & Init.GoedeBestandsnaam(RingnummerDuif, False)) & "Pal.pdf"
            Try
                PDFDocument.Draw(vBestand)
                System.Diagnostics.Process.Start(vBestand)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Puts the pedigree page first and the palmares pages after it in one document. The pedigree
    ''' runs first, so the chart uses its Paramet(9) font before the palmares header switches
    ''' FontType to CourierBold.
    ''' </summary>
    Private Sub DrukBeide()
        Dim vBestand As String

        PDFDocument = New Document

        Call OpmaakPDFPedigree()
        Call OpmaakPDFPalmares()

        If Ietsgedrukt = True Then
            vBestand = Trim(InitPedigree.Pat & Init.GoedeBestandsnaam(RingnummerDuif, False)) & "PedPal.pdf"
            Try
                PDFDocument.Draw(vBestand)
                System.Diagnostics.Process.Start(vBestand)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Card output with the Fiche.pdf suffix; if the pigeon is not in duiven, OpmaakPDFFiche
    ''' returns before making a page and nothing is written.
    ''' </summary>
    Private Sub DrukFiche()
        Dim vBestand As String

        PDFDocument = New Document
        Call OpmaakPDFFiche()

        If Ietsgedrukt = True Then
            vBestand = Trim(InitPedigree.Pat & Init.GoedeBestandsnaam(RingnummerDuif, False)) & "Fiche.pdf"
            Try
                PDFDocument.Draw(vBestand)
                System.Diagnostics.Process.Start(vBestand)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Exports the pigeon and its ancestors: vulringen fills the slots, one query fetches every
    ''' listed ring, OpmaakXML writes the lines into List, and BestandOpslaan saves them where the
    ''' user chooses.
    ''' </summary>
    Private Sub MaakXML()
        Dim vQuery As String
        Dim vTafel As DataTable
        Dim vBestand As String
        Dim i As Int16

        ' The query below reads opzoekring, so the slots must be filled first.
        Call vulringen()

        vQuery = ""
        ' Slot 1 opens the condition unconditionally and each further non-empty slot adds an Or;
        ' quotes in a ring are doubled for the SQL literal. A ring that appears in two slots still
        ' returns its row once, since the Where clause only filters rows.
        vQuery = vQuery & "Select * from duiven where (ringnummer =" & "'" & Replace(opzoekring(1), "'", "''") & "'"
        For i = 2 To 32
            If opzoekring(i) <> "" Then
                vQuery = vQuery & " Or ringnummer = " & "'" & Replace(opzoekring(i), "'", "''") & "'"
            End If
        Next
        vQuery = vQuery & ")"

        vTafel = Init.RunQuery(InitPedigree.DataBestand, vQuery, False, Nothing)

        ' OpmaakXML only fills the List control; nothing reaches disk until BestandOpslaan.
        Call OpmaakXML(vTafel)
        vTafel = Nothing

        ' The suggested name uses the raw ring number, not the GoedeBestandsnaam form used for the
        ' PDF names.
        vBestand = "Pedigree_" & RingnummerDuif & ".XML"
        Call BestandOpslaan(vBestand)
    End Sub

    ''' <summary>
    ''' Writes the XML as text lines into the List control: a header block with the license holder,
    ''' the ring and the time, then one Duif element per row. The Duiven element is left out when
    ''' the query found nothing. Rows come in whatever order the database returns, since the query
    ''' has no Order By.
    ''' </summary>
    Private Sub OpmaakXML(ByVal vTafel As DataTable)
        Dim i As Int32

        List.Items.Clear()

        ' Chr(34) supplies the double quotes of the XML declaration.
        List.Items.Add("<?xml version= " & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")
        List.Items.Add("<Pedigree>")
        List.Items.Add("  <Verantwoordelijke>")
        List.Items.Add("   <Software>Dt-Hokbeheer</Software>")
        List.Items.Add("   <Versie>1.0</Versie>")
        ' Free-text fields go through Init.VerwijderSlechteKaraktersXML; the ring numbers and the
        ' national number are written as they are.
        List.Items.Add("   <Naam>" & Init.VerwijderSlechteKaraktersXML(InitPedigree.LicentieNaam.Trim & " " & InitPedigree.LicentieGemeente.Trim) & "</Naam>")
        List.Items.Add("   <Nationaal>" & InitPedigree.LicentieNationaalNummer.Trim & "</Nationaal>")
        ' The header block names the ring of slot 1, the pigeon that was requested.
        List.Items.Add("   <Ringnummer>" & opzoekring(1).ToString & "</Ringnummer>")
        List.Items.Add("   <Opgemaakt>" & Init.DatumTijd() & "</Opgemaakt>")
        List.Items.Add("  </Verantwoordelijke>")
        If vTafel.Rows.Count > 0 Then
            List.Items.Add("   <Duiven>")
            For i = 0 To vTafel.Rows.Count - 1
                List.Items.Add("     <Duif>")
                List.Items.Add("       <Ringnummer>" & vTafel.Rows(i).Item("ringnummer").ToString & "</Ringnummer>")
                List.Items.Add("       <Land>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("land").ToString).Trim & "</Land>")
                List.Items.Add("       <Naam>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("naam").ToString).Trim & "</Naam>")
                List.Items.Add("       <Geslacht>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("geslacht").ToString).Trim & "</Geslacht>")
                List.Items.Add("       <Kleur>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("kleur").ToString).Trim & "</Kleur>")
                List.Items.Add("       <Vader>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("vader").ToString).Trim & "</Vader>")
                List.Items.Add("       <Moeder>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("moeder").ToString).Trim & "</Moeder>")
                List.Items.Add("       <Prestatie1>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie1").ToString).Trim & "</Prestatie1>")
                List.Items.Add("       <Prestatie2>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie2").ToString).Trim & "</Prestatie2>")
                List.Items.Add("       <Prestatie3>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie3").ToString).Trim & "</Prestatie3>")
                List.Items.Add("       <Prestatie4>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie4").ToString).Trim & "</Prestatie4>")
                List.Items.Add("       <Prestatie5>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie5").ToString).Trim & "</Prestatie5>")
                List.Items.Add("       <Prestatie6>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie6").ToString).Trim & "</Prestatie6>")
                List.Items.Add("       <Prestatie7>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie7").ToString).Trim & "</Prestatie7>")
                List.Items.Add("       <Prestatie8>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie8").ToString).Trim & "</Prestatie8>")
                List.Items.Add("       <Prestatie9>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie9").ToString).Trim & "</Prestatie9>")
                List.Items.Add("       <Prestatie10>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie10").ToString).Trim & "</Prestatie10>")
                List.Items.Add("       <Prestatie11>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie11").ToString).Trim & "</Prestatie11>")
                List.Items.Add("       <Prestatie12>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie12").ToString).Trim & "</Prestatie12>")
                List.Items.Add("       <Prestatie13>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie13").ToString).Trim & "</Prestatie13>")
                List.Items.Add("       <Prestatie14>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie14").ToString).Trim & "</Prestatie14>")
                List.Items.Add("       <Prestatie15>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie15").ToString).Trim & "</Prestatie15>")
                List.Items.Add("     </Duif>")
            Next
            List.Items.Add("   </Duiven>")
        End If
        List.Items.Add("</Pedigree>")
    End Sub
    ''' <summary>
    ''' Shows a save dialog with vBestand as the suggested name; on Cancel nothing is written. An
    ''' existing file at the chosen path is deleted first, then each List item is written as one
    ''' line through file number 1, which is closed at the end.
    ''' </summary>
    Private Sub BestandOpslaan(ByVal vBestand As String)
        Dim opslaanlocatie As String
        Dim FileSaver As New SaveFileDialog()

        FileSaver.Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
        FileSaver.FilterIndex = 1
        FileSaver.FileName = vBestand

        ' Only an OK result writes; the List contents stay in the control either way.
        If FileSaver.ShowDialog() = Windows.Forms.DialogResult.OK Then
            opslaanlocatie = FileSaver.FileName()

            If My.Computer.FileSystem.FileExists(opslaanlocatie) Then
                My.Computer.FileSystem.DeleteFile(opslaanlocatie)
            End If

            ' OpenMode.Output creates the file, and PrintLine ends each item with a line break.
            FileOpen(1, opslaanlocatie, OpenMode.Output)

            For i As Int64 = 0 To List.Items.Count - 1
                PrintLine(1, List.Items.Item(i))
            Next

            FileClose(1)
        End If
    End Sub

    ''' <summary>
    ''' Lays out the palmares: reads the pigeon for the header, queries its flights newest first,
    ''' and prints one fixed-width line per flight, starting a new page with its header when the
    ''' lines run past Y 750.
    ''' </summary>
    Private Sub OpmaakPDFPalmares()
        Dim Kper As Int32
        Dim Prec As String
        Dim rij As Double = 120

        Dim BerekendeCoef As Double
        Dim Aantal As Double
        Dim Afstand As Double
        Dim Tafel As DataTable
        Dim vQuery As String

        ' Leesduif fills DuifRing, DuifNaam, DuifLand and the parent fields that
        ' ZetHoofdingPalmares prints, so it must run before the first header.
        Call Leesduif(RingnummerDuif)

        vQuery = ""
        ' The ring and palmares tests sit in the join's On clause with the sleutel match, so they
        ' decide which rows get flight columns, not which rows come back; the losplaats checks
        ' below do the filtering.
        vQuery = vQuery & "SELECT vluchtendetail.*, vluchten.* FROM vluchtendetail" _
                     & " left join vluchten on (left(vluchtendetail.sleutel,5)=vluchten.referentie" _
                     & " and vluchtendetail.ringnummer='" & Replace(RingnummerDuif, "'", "''") & "  ' and vluchtendetail.palmares<>'N') order by vluchten.sortdatum desc,losplaats,round(aantal) desc"
        Tafel = Init.RunQuery(InitPedigree.DataBestand, vQuery, False, Nothing)

        ' The left join also returns the other birds' rows, without a flight: only rows with a
        ' losplaats are this bird's palmares.
        If Tafel.Select("losplaats <> ''").Length > 0 Then

            Call ZetHoofdingPalmares()

            For Kper = 0 To Tafel.Rows.Count - 1
                ' Rows without a losplaats are skipped here as well, so they take no space on the
                ' page.
                If Tafel.Rows(Kper).Item("losplaats").ToString.Trim <> "" Then
                    Aantal = Val(Tafel.Rows(Kper).Item("aantal"))
                    Afstand = Val(Tafel.Rows(Kper).Item("plaats"))
                    ' Aantal and Afstand come from the aantal and plaats columns through Val,
                    ' which gives 0 for text that does not start with a number;
                    ' UitmaakBerekeningen.BerekenCoef turns them into the coefficient.
                    BerekendeCoef = UitmaakBerekeningen.BerekenCoef(Aantal, Afstand)
                    Prec = ""
                    ' Field widths 20, 8, 18, 6, 10, 5, 7 and 12 plus seven separating spaces add
                    ' up to 93 characters, the length of the dash lines, so columns line up under
                    ' the header in the monospaced Courier font.
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("losplaats").ToString, 20, "L") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("datum").ToString, 8, "L") & " "
                    ' ParaBool(19) must pick the same column here as in ZetHoofdingPalmares, or
                    ' header and data disagree.
                    If InitPedigree.ParaBool(19) = True Then
                        Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("lokaal").ToString, 18, "L") & " "
                    Else
                        Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("soortwedstrijd").ToString, 18, "L") & " "
                    End If

                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("aantal").ToString, 6, "R") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("soort").ToString, 10, "L") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("plaats").ToString, 5, "R") & " "
                    ' The coefficient is turned into text by Str and formatted by
                    ' Init.Dt.EuroGetal to the 7-wide column.
                    Prec = Prec & Init.Dt.EuroGetal(Str(BerekendeCoef), 7, 4, "R") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("snelheid").ToString, 12, "R")

                    ' PrintPDF takes the Y first: the line goes at Y rij, X 2, size 10.
                    Call PrintPDF(Prec, rij, 2, 10)
                    rij = rij + 10
                    ' Each page holds rows from Y 120 to 750: after 64 rows rij is 120 + 640 = 760
                    ' > 750, so a closing dash line is drawn, a new page with header starts and
                    ' rij returns to 120.
                    If rij > 750 Then
                        Call PrintPDF(New String("-", 93), rij, 2, 10)
                        Call ZetHoofdingPalmares()
                        rij = 120
                    End If
                End If
            Next
            ' Closes the table on the last page.
            Call PrintPDF(New String("-", 93), rij, 2, 10)
        Else
            ' Ietsgedrukt is not set on this path, so DrukPalmares alone writes no file.
            MsgBox("Geen palmares van deze duif : " & DuifRing)
        End If
        Tafel = Nothing
    End Sub
    ''' <summary>
    ''' Adds a new Letter page and prints the license block, the pigeon line and the column titles
    ''' down to Y 110, so data rows begin at 120. It runs for the first page and for every page
    ''' break, so each palmares page repeats the header and, in the demo version, the watermark.
    ''' </summary>
    Private Sub ZetHoofdingPalmares()
        ' DynamicPDF measures Y downward from the top, as every layout in this form assumes.
        MyPage = New Page(PageSize.Letter, PageOrientation.Portrait)
        MyPage.Dimensions.SetMargins(10, 10, 0, 0)
        PDFDocument.Pages.Add(MyPage)

        Dim vLijn As String = ""

        ' Switches to the monospaced font that the padded columns need; it stays for every later
        ' PrintPDF in this document.
        FontType = ceTe.DynamicPDF.Font.CourierBold
        Call PrintPDF(InitPedigree.LicentieNaam, 1, 2, 18)
        Call PrintPDF(InitPedigree.LicentieAdres, 19, 2, 16)
        Call PrintPDF(InitPedigree.LicentieGemeente, 33, 2, 16)
        Call PrintPDF(InitPedigree.LicentieTelefoon, 49, 2, 10)
        Call PrintPDF(InitPedigree.LicentieEmailadres, 59, 2, 10)
        ' The dash lines are 93 characters, the full width of one table line.
        Call PrintPDF(New String("-", 93), 70, 2, 10)

        vLijn = ""
        ' The name is cut or padded to 20 characters so the parent labels start at the same place
        ' for every pigeon.
        vLijn = vLijn & "Palmares " & DuifLand.Trim & " " & DuifRing & " " & Strings.Left(DuifNaam & Space(20), 20) & "  "
        ' Each label passes a backslash-separated pair to InitPedigree.trimTaal with
        ' Init.Taalcode.
        vLijn = vLijn & InitPedigree.trimTaal("Vader : \" & "Père : ", Init.Taalcode) & DuifVader & " " & InitPedigree.trimTaal("Moeder : \" & "Mère : ", Init.Taalcode) & DuifMoeder
        Call PrintPDF(vLijn, 80, 2, 10)
        Call PrintPDF(New String("-", 93), 90, 2, 10)

        vLijn = ""
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Losplaats\Lieux de lâcher", ""), 20, "L") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Datum\Date", ""), 8, "L") & " "
        If InitPedigree.ParaBool(19) = True Then
            vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Lokaal\Local", ""), 18, "L") & " "
        Else
            vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Soort\Sorte", ""), 18, "L") & " "
        End If
        ' The Categorie title, 17 wide, spans the aantal (6) and soort (10) columns and the space
        ' between them, so the header also totals 93 characters.
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Categorie\Catégorie", ""), 17, "C") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Plaats\Place", ""), 5, "R") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Coef\Coef", ""), 7, "R") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Snelheid\Vitesse", ""), 12, "R")
        Call PrintPDF(vLijn, 100, 2, 10)
        Call PrintPDF(New String("-", 93), 110, 2, 10)

        ' Marking the page here lets the Druk routines know that a page exists to write.
        Ietsgedrukt = True

        If InitPedigree.DemoVersie = True Then
            ' Place a text watermark
            Dim lbl As New Label("Demo versie", 120, 500, 700, 240, ceTe.DynamicPDF.Font.HelveticaOblique, 72, _
                                 TextAlign.Center, RgbColor.Black)
            ' The label is rotated by -40 degrees and drawn through a transparency group at 0.3,
            ' so the text under it stays readable.
            Dim tGroup As New TransparencyGroup(0.3F)
            lbl.Angle = -40
            tGroup.Add(lbl)

            ' Add to page
            MyPage.Elements.Add(tGroup)
        End If
    End Sub


    ''' <summary>
    ''' Builds the single pedigree page. Scale and font are set first; vulringen fills the slots,
    ''' and Leesduif then reloads the pigeon itself because vulringen leaves the last ancestor in
    ''' the Duif* fields. The background image goes in before the boxes and the boxes before the
    ''' text, so each later element follows the earlier ones in the page's element list.
    ''' </summary>
    Private Sub OpmaakPDFPedigree()
        MyPage = New Page(PageSize.Letter, PageOrientation.Portrait)
        MyPage.Dimensions.SetMargins(10, 10, 0, 0)
        PDFDocument.Pages.Add(MyPage)

        ' Reset on each call, so the scale starts from 1.0 before Paramet(3) is applied.
        Intrekking = 1.0
        ' A zero Paramet(1) is written back as 1 in the shared InitPedigree.Paramet, so the top
        ' offset Paramet(1) * 9 used by the layout routines is at least 9.
        If InitPedigree.Paramet(1) = 0 Then InitPedigree.Paramet(1) = 1
        ' Paramet(3) values 1 to 9 map to scales from 1.2 down to 0.8 in steps of 0.05, so 5 gives
        ' 1.0 and 9 gives 0.8; any other value keeps 1.0.
        If InitPedigree.Paramet(3) = 1 Then Intrekking = 1.2
        If InitPedigree.Paramet(3) = 2 Then Intrekking = 1.15
        If InitPedigree.Paramet(3) = 3 Then Intrekking = 1.1
        If InitPedigree.Paramet(3) = 4 Then Intrekking = 1.05
        If InitPedigree.Paramet(3) = 5 Then Intrekking = 1.0
        If InitPedigree.Paramet(3) = 6 Then Intrekking = 0.95
        If InitPedigree.Paramet(3) = 7 Then Intrekking = 0.9
        If InitPedigree.Paramet(3) = 8 Then Intrekking = 0.85
        If InitPedigree.Paramet(3) = 9 Then Intrekking = 0.8

        ' Paramet(9) values 1 to 9 pick one of nine standard fonts; any other value leaves
        ' FontType as it was.
        If InitPedigree.Paramet(9) = 1 Then FontType = ceTe.DynamicPDF.Font.Courier
        If InitPedigree.Paramet(9) = 2 Then FontType = ceTe.DynamicPDF.Font.CourierBold
        If InitPedigree.Paramet(9) = 3 Then FontType = ceTe.DynamicPDF.Font.CourierOblique
        If InitPedigree.Paramet(9) = 4 Then FontType = ceTe.DynamicPDF.Font.Helvetica
        If InitPedigree.Paramet(9) = 5 Then FontType = ceTe.DynamicPDF.Font.HelveticaBold
        If InitPedigree.Paramet(9) = 6 Then FontType = ceTe.DynamicPDF.Font.HelveticaOblique
        If InitPedigree.Paramet(9) = 7 Then FontType = ceTe.DynamicPDF.Font.TimesRoman
        If InitPedigree.Paramet(9) = 8 Then FontType = ceTe.DynamicPDF.Font.TimesBold
        If InitPedigree.Paramet(9) = 9 Then FontType = ceTe.DynamicPDF.Font.TimesItalic

        ' vulringen reads every ancestor and leaves the Duif* fields on the last bird read; the
        ' next line reloads the pigeon for the header and the box colour.
        Call vulringen()
        Call Leesduif(RingnummerDuif)
        ' ParaBool(12) draws the full-page background first; ParaBool(1) adds the header band that
        ' the chart routines make room for with Offset + 150.
        If InitPedigree.ParaBool(12) Then Call ZetBladPedigree()
        If InitPedigree.ParaBool(1) Then Call ZetHoofdingPedigree()
        Call ZetKaders()
        Call ZetPedigree()
        ' The parent photos are placed only in the layout without ParaBool(18); ParaBool(4) adds
        ' the footer images.
        If (InitPedigree.ParaBool(7) = True And InitPedigree.ParaBool(18) = False) Then Call ZetFotoVaderMoeder()
        If InitPedigree.ParaBool(4) Then Call ZetOnderkant()

        If InitPedigree.DemoVersie = True Then
            ' Place a text watermark
            Dim lbl As New Label("Demo versie", 120, 500, 700, 240, ceTe.DynamicPDF.Font.HelveticaOblique, 72, _
                                 TextAlign.Center, RgbColor.Black)
            ' Same watermark as the palmares header, added once to the single pedigree page.
            Dim tGroup As New TransparencyGroup(0.3F)
            lbl.Angle = -40
            tGroup.Add(lbl)

            ' Add to page
            MyPage.Elements.Add(tGroup)
        End If

        ' Set only after the whole page has been added.
        Ietsgedrukt = True
    End Sub
    ''' <summary>
    ''' Walks the pedigree level by level: each bird found gets its vader and moeder into slots 2n
    ''' and 2n + 1 and its prestatiekleur into KleurPrestatie. A slot whose bird is not in duiven
    ''' keeps its ring for printing but gets no parents, so its branch stays empty. Slots 16 to 31
    ''' only get their colour, since the chart has no slots for their parents.
    ''' </summary>
    Private Sub vulringen()
        Dim Kper As Int32

        FotoVaderBestand = ""
        FotoMoederbestand = ""

        ' Every slot is cleared first so no ring from an earlier walk remains.
        For Kper = 1 To 32
            opzoekring(Kper) = ""
            KleurPrestatie(Kper) = "Info"
        Next

        opzoekring(1) = RingnummerDuif
        KleurPrestatie(1) = DuifKleurPrestatie

        ' Leesduif returns False when no row matches, and the parent slots then stay empty.
        If Leesduif(opzoekring(1)) = True Then
            KleurPrestatie(1) = DuifKleurPrestatie
            opzoekring(2) = DuifVader
            opzoekring(3) = DuifMoeder
        End If
        ' The father's and mother's parents fill slots 4 to 7.
        If Leesduif(opzoekring(2)) = True Then
            KleurPrestatie(2) = DuifKleurPrestatie
            opzoekring(4) = DuifVader
            opzoekring(5) = DuifMoeder
            ' The parents' foto1 files become the photos placed by ZetFotoVaderMoeder.
            FotoVaderBestand = DuifFoto1Bestand
        End If
        If Leesduif(opzoekring(3)) = True Then
            KleurPrestatie(3) = DuifKleurPrestatie
            opzoekring(6) = DuifVader
            opzoekring(7) = DuifMoeder
            FotoMoederbestand = DuifFoto1Bestand
        End If

        ' Kper * 2 and Kper * 2 + 1 give the parent slots: slot 6 feeds 12 and 13, and slot 15
        ' feeds 30 and 31, the last ones filled.
        For Kper = 4 To 7
            If opzoekring(Kper).Trim <> "" Then
                If Leesduif(opzoekring(Kper)) = True Then
                    KleurPrestatie(Kper) = DuifKleurPrestatie
                    opzoekring(Kper * 2) = DuifVader
                    opzoekring(Kper * 2 + 1) = DuifMoeder
                End If
            End If
        Next
        For Kper = 8 To 15
            If opzoekring(Kper).Trim <> "" Then
                If Leesduif(opzoekring(Kper)) = True Then
                    KleurPrestatie(Kper) = DuifKleurPrestatie
                    opzoekring(Kper * 2) = DuifVader
                    opzoekring(Kper * 2 + 1) = DuifMoeder
                End If
            End If
        Next
        ' Reading slots 16 to 31 only fetches the box colour.
        For Kper = 16 To 31
            If opzoekring(Kper).Trim <> "" Then
                If Leesduif(opzoekring(Kper)) = True Then
                    KleurPrestatie(Kper) = DuifKleurPrestatie
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Places the father's and mother's photos at X 10 beside the parent boxes, scaled to about 90
    ''' * Intrekking high; a photo whose file does not exist is skipped.
    ''' </summary>
    Private Sub ZetFotoVaderMoeder()
        Dim vBestand As String = ""
        ' With Paramet(1) = 2 and the header band on, Offset is 18 + 150 = 168.
        Dim Offset As Int32 = InitPedigree.Paramet(1) * 9
        Dim Rij As Int32
        Dim Boven As Int32
        ' Stored as Int32, so the product is rounded: 90 * 1.2 gives 108 and 90 * 0.8 gives 72.
        Dim HoogteMax As Int32 = 90 * Intrekking

        ' Same 150 shift as ZetPedigree and ZetKaders when the header band is on.
        If InitPedigree.ParaBool(1) = True Then Offset = Offset + 150

        '-- Foto Vader  --
        Rij = 10
        ' Boven is the image's Y. The father's photo sits near the top of the chart and the
        ' mother's at 460 * Intrekking, both shifted by Offset. X is fixed at 10.
        Boven = Rij + Offset

        ' Photo names are taken relative to InitPedigree.PatFotos.
        vBestand = InitPedigree.PatFotos & FotoVaderBestand
        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                Dim image As New Image(vBestand, 10, Boven)
                ' Grows the picture in steps of 1% of its own size until it is within one step of
                ' HoogteMax, keeping its aspect ratio. For an image 300 high and HoogteMax 90, the step
                ' is 3 and the loop stops at 87. The result is height 87 and width 29% of the
                ' original.
                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                While h < HoogteMax - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w
                MyPage.Elements.Add(image)

            End If
        End If

        ' Foto Moeder --
        Rij = 460
        ' The mother's Y scales with Intrekking while the father's 10 does not: at 1.0 with an
        ' Offset of 159 it is 460 + 159 = 619.
        Boven = (Rij * Intrekking) + Offset

        vBestand = InitPedigree.PatFotos & FotoMoederbestand
        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                ' Same scaling loop as the father's, towards HoogteMax.
                Dim image As New Image(vBestand, 10, Boven)
                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                While h < HoogteMax - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w
                MyPage.Elements.Add(image)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds up to three footer images from FotoPedigree(3), (4) and (5) at Y 715, each scaled to
    ''' about 100 high: the left one at X 10, the middle one centred on X 285 and the right one
    ''' ending at X 570.
    ''' </summary>
    Private Sub ZetOnderkant()
        Dim vBestand As String
        Dim image As Image

        '-- Links een bestand --
        vBestand = ""
        vBestand = InitPedigree.FotoPedigree(3)
        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                ' The image is created at its position first; the scaling below starts from the
                ' Height and Width it has when loaded.
                image = New Image(vBestand, 10, 715)

                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                ' The target height here is a fixed 100, not scaled by Intrekking, and the
                ' footer's Y of 715 is fixed too.
                While h < 100 - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w

                MyPage.Elements.Add(image)
            End If
        End If

        ' Midden een bestand --
        vBestand = ""
        vBestand = InitPedigree.FotoPedigree(4)
        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                image = New Image(vBestand, 200, 715)

                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                While h < 100 - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w

                ' Centring needs the scaled width, so X is set after scaling: an image 80 wide
                ' starts at 285 - 40 = 245.
                image.X = 285 - (image.Width / 2)
                MyPage.Elements.Add(image)
            End If
        End If

        ' Rechts een bestand --
        vBestand = ""
        vBestand = InitPedigree.FotoPedigree(5)
        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                image = New Image(vBestand, 390, 715)

                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                While h < 100 - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w

                ' Right-aligns to X 570: a width of 120 gives X 450.
                image.X = 570 - image.Width
                MyPage.Elements.Add(image)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints the header band above the chart: the license holder's details at the left, optionally
    ''' eight lines of TekstPedigree, the pigeon's ring, sex and name at X 250, and up to two
    ''' pictures on the right. It uses Paramet(1) * 9 without the extra 150, because it fills the
    ''' band that the chart routines skip.
    ''' </summary>
    Private Sub ZetHoofdingPedigree()
        Dim offset As Integer
        Dim Rijx As Int32 = 5
        Dim Kol As Integer = 0
        Dim Rij As Integer = 0
        Dim Teller As Int32
        Dim vBestand As String = ""

        offset = InitPedigree.Paramet(1) * 9

        Call PrintPDF(InitPedigree.LicentieNaam, offset + 1, Kol, 18)
        Call PrintPDF(InitPedigree.LicentieAdres, offset + 19, Kol, 16)
        Call PrintPDF(InitPedigree.LicentieGemeente, offset + 33, Kol, 16)
        Call PrintPDF(InitPedigree.LicentieTelefoon, offset + 48, Kol, 10)
        Call PrintPDF(InitPedigree.LicentieEmailadres, offset + 58, Kol, 10)

        ' A rule under the license block from X 1 to 240 at offset + 70.
        Dim vLijn As Line = New Line(1, offset + 70, 240, offset + 70, 1, Grayscale.Black, LineStyle.Solid)
        MyPage.Elements.Add(vLijn)

        If InitPedigree.ParaBool(6) = True Then
            For Teller = 1 To 8
                Call PrintPDF(InitPedigree.TekstPedigree(Teller), offset + 64 + (Teller * 9), Kol, 8)
            Next
        End If

        ' Relies on the Duif* fields of the pigeon itself, which OpmaakPDFPedigree reloads with
        ' Leesduif before this runs.
        Call PrintPDF(DuifringLand(DuifRing, DuifLand), offset + 105, 250, 14)
        ' The sex mark goes at offset + 120 and X 260, after ZetSymboolGeslacht adds 10.
        Call ZetSymboolGeslacht(Val(DuifGeslacht), (offset + 120), 250)
        Call PrintPDF(DuifNaam, offset + 135, 250, 10)

        vBestand = ""
        If InitPedigree.ParaBool(2) = True Then
            vBestand = InitPedigree.PatFotos & DuifFoto1Bestand
        End If
        ' When both ParaBool(2) and ParaBool(5) are set, FotoPedigree(2) replaces the pigeon's own
        ' foto1.
        If InitPedigree.ParaBool(5) = True Then
            vBestand = InitPedigree.FotoPedigree(2)
        End If
        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                ' Placed at X 410 first; X is recomputed after scaling.
                Dim image As New Image(vBestand, 410, 1 + offset)
                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                ' Scaled towards 120 high in steps of 1% of the loaded height, keeping the aspect
                ' ratio.
                While h < 120 - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w
                ' Right-aligned so the picture ends at X 570.
                image.X = 570 - image.Width
                MyPage.Elements.Add(image)

            End If
        End If

        vBestand = ""
        If InitPedigree.ParaBool(3) = True Then
            vBestand = InitPedigree.PatFotos & DuifFoto2bestand
        End If

        If vBestand.Trim <> "" Then
            If System.IO.File.Exists(vBestand) Then
                ' The foto2 picture goes at X 300 and is scaled to about 70 high, left of the
                ' first picture.
                Dim image As New Image(vBestand, 300, 1 + offset)
                Dim h As Single = image.Height / 100
                Dim w As Single = image.Width / 100
                While h < 70 - image.Height / 100
                    h += image.Height / 100
                    w += image.Width / 100
                End While
                image.Height = h
                image.Width = w
                MyPage.Elements.Add(image)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stretches FotoPedigree(2) over the whole page, 575 by 810 from the top left corner, as a
    ''' background; it is added before any other element of the page.
    ''' </summary>
    Private Sub ZetBladPedigree()
        Dim vBestand As String

        vBestand = ""
        vBestand = InitPedigree.FotoPedigree(2)
        If vBestand.Trim <> "" Then
            If vBestand.Trim <> "" Then
                If System.IO.File.Exists(vBestand) Then
                    Dim image As New Image(vBestand, 1, 1)
                    ' Height and width are set outright, so the file's aspect ratio is not kept.
                    image.Height = 810
                    image.Width = 575
                    image.X = 1
                    image.Y = 1
                    MyPage.Elements.Add(image)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the sex mark 10 to the right of vKol: a 15 by 15 resource image, or with ParaBool(11)
    ''' a letter from trimTaal at size 12. Only 1 and 2 draw anything, so an empty geslacht, which
    ''' Val turns into 0, leaves no mark.
    ''' </summary>
    Private Sub ZetSymboolGeslacht(ByVal vDuifgeslacht As Int16, ByVal vRij As Int32, ByVal vKol As Int32)
        vKol = vKol + 10
        If InitPedigree.ParaBool(11) = False Then
            Dim image As Image = Nothing
            If vDuifgeslacht = 1 Then
                image = New Image(My.Resources.MannelijkTransparant, vKol, vRij)
                image.Height = 15
                image.Width = 15
                MyPage.Elements.Add(image)
            End If
            If vDuifgeslacht = 2 Then
                image = New Image(My.Resources.VrouwelijkTransparant, vKol, vRij)
                image.Height = 15
                image.Width = 15
                MyPage.Elements.Add(image)
            End If
        Else
            If vDuifgeslacht = 1 Then Call PrintPDF(InitPedigree.trimTaal("M\M", Init.Taalcode), vRij, vKol, 12)
            If vDuifgeslacht = 2 Then Call PrintPDF(InitPedigree.trimTaal("V\F", Init.Taalcode), vRij, vKol, 12)
        End If

    End Sub
    ''' <summary>
    ''' Boven is the vertical position (Rij in PrintPDF) and KolomLijn the horizontal one. Each Y
    ''' base here (228, 112 and 344, or 195, 15 and 374 with ParaBool(18), and the 140, 70 and 35
    ''' steps below) must stay in step with the boxes drawn in ZetKaders, which scale by Intrekking
    ''' and add Offset the same way.
    ''' </summary>
    Private Sub ZetPedigree()
        Dim Kolom As Int32
        Dim Boven As Int32
        Dim KolomLijn As Int32

        Dim Offset As Int32 = InitPedigree.Paramet(1) * 9
        Dim rij As Int32 = 5
        Dim BoxBreed As Int32 = 130
        Dim BoxLang As Int32 = 800
        Dim AfstandVerplaats As Double = 1.0
        Dim i As Int16
        Dim AantalPrestaties As Int32 = 15
        Dim TelPres As Int16 = 4

        ' Smaller scales leave less room in the boxes: AantalPrestaties drops from 15 to 12 below
        ' 0.9, and TelPres, the lines shown for slots 8 to 15, is 4 from 1.1 up, 3 from 1.0, 2
        ' from 0.85 and 1 below that, so 0.9 gives 2.
        If Intrekking < 0.9 Then AantalPrestaties = 12
        If Intrekking < 1.1 Then TelPres = 3
        If Intrekking < 1.0 Then TelPres = 2
        If Intrekking < 0.85 Then TelPres = 1
        ' Paramet(2) = 3 widens the columns by 1.3, the same factor ZetKaders uses, and the last
        ' generation is then left out.
        If InitPedigree.Paramet(2) = 3 Then AfstandVerplaats = 1.3

        If InitPedigree.ParaBool(1) = True Then Offset = Offset + 150
        ' ParaBool(18) moves the pigeon and parents to the taller boxes of ZetKaders and tightens
        ' the prestatie spacing to 8.7.
        If InitPedigree.ParaBool(18) = True Then
            '== Eerste kolom ==
            If opzoekring(1).Trim <> "" Then
                ' Slot 1 has no fallback: if the pigeon is not found, nothing is printed for it.
                If Leesduif(opzoekring(1)) = True Then
                    Kolom = 195
                    ' Boven is an Int32, so the result is rounded: 195 * 1.15 + 159 = 383.25 gives
                    ' 383.
                    Boven = Kolom * Intrekking + Offset
                    KolomLijn = 3
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    ' The pigeon uses 102 where the other slots use 100; its box in ZetKaders is 3
                    ' units wider.
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (102 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To AantalPrestaties
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 8.7), KolomLijn, 8)
                    Next
                End If
            End If

            '== Tweede kolom ==
            If opzoekring(2).Trim <> "" Then
                Kolom = 15
                Boven = Kolom * Intrekking + Offset
                ' KolomLijn is an Int32, so 17 * 1.3 = 22.1 becomes 22.
                KolomLijn = 17 * AfstandVerplaats
                If Leesduif(opzoekring(2)) = True Then
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To AantalPrestaties
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 8.7), KolomLijn, 8)
                    Next
                Else
                    ' When the parent is not in duiven, only the ring from opzoekring is printed,
                    ' with the sex taken from the slot: 2 is the father and 3 the mother.
                    Call PrintPDF(opzoekring(2), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(1, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                End If
            End If

            '== Derde kolom ==
            If opzoekring(3).Trim <> "" Then
                Kolom = 374
                Boven = Kolom * Intrekking + Offset
                KolomLijn = 17 * AfstandVerplaats
                If Leesduif(opzoekring(3)) = True Then
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To AantalPrestaties
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 8.7), KolomLijn, 8)
                    Next
                Else
                    Call PrintPDF(opzoekring(3), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(2, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                End If
            End If
        Else
            '== Eerste kolom ==
            If opzoekring(1).Trim <> "" Then
                If Leesduif(opzoekring(1)) = True Then
                    Kolom = 228
                    Boven = Kolom * Intrekking + Offset
                    KolomLijn = 3
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (102 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To AantalPrestaties
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 9), KolomLijn, 8)
                    Next
                End If
            End If

            '== Tweede kolom ==
            If opzoekring(2).Trim <> "" Then
                Kolom = 112
                Boven = Kolom * Intrekking + Offset
                KolomLijn = 17 * AfstandVerplaats
                If Leesduif(opzoekring(2)) = True Then
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To AantalPrestaties
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 9), KolomLijn, 8)
                    Next
                Else
                    Call PrintPDF(opzoekring(2), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(1, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                End If
            End If

            '== Derde kolom ==
            If opzoekring(3).Trim <> "" Then
                Kolom = 344
                Boven = Kolom * Intrekking + Offset
                KolomLijn = 17 * AfstandVerplaats
                If Leesduif(opzoekring(3)) = True Then

                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To AantalPrestaties
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 9), KolomLijn, 8)
                    Next
                Else
                    Call PrintPDF(opzoekring(3), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(2, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                End If
            End If
        End If

        '== vierde t/m zevende kolom ==
        For Kolom = 4 To 7
            ' Y bases 15, 155, 295 and 435 match the top-row boxes of ZetKaders, which use the
            ' same 15 + (k - 4) * 140.
            Boven = 15 + ((Kolom - 4) * 140)
            Boven = (Boven * Intrekking) + Offset
            ' 162 * 1.3 = 210.6 rounds to 211, just right of the 208 where ZetKaders draws these
            ' boxes when widened.
            KolomLijn = 162 * AfstandVerplaats
            If opzoekring(Kolom).Trim <> "" Then
                If Leesduif(opzoekring(Kolom)) = True Then
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    ' Grandparents show AantalPrestaties - 8 lines: 7 normally, 4 below 0.9.
                    For i = 1 To AantalPrestaties - 8
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 9), KolomLijn, 8)
                    Next
                Else
                    Call PrintPDF(opzoekring(Kolom), Boven + 2, KolomLijn, 12)
                    ' Even slots are fathers and odd ones mothers, so a bird that is not in duiven
                    ' still gets a sex mark.
                    If Kolom / 2 = Int(Kolom / 2) Then
                        Call ZetSymboolGeslacht(1, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Else
                        Call ZetSymboolGeslacht(2, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    End If
                End If
            End If
        Next

        '== achtste t/m vijftiende kolom ==
        For Kolom = 8 To 15
            ' Y bases 5, 75 and on to 495 for slots 8 to 15, the same 70-step grid as the boxes in
            ' ZetKaders.
            Boven = 5 + ((Kolom - 8) * 70)
            Boven = Boven * Intrekking + Offset
            ' 303 * 1.3 = 393.9 rounds to 394; ZetKaders draws these boxes at 300 * 1.3 = 390.
            KolomLijn = 303 * AfstandVerplaats
            If opzoekring(Kolom).Trim <> "" Then
                If Leesduif(opzoekring(Kolom)) = True Then
                    Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                    Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Call PrintPDF(DuifKleur, Boven + 23, KolomLijn, 8)
                    For i = 1 To TelPres
                        Call PrintPDF(DuifPres(i), Boven + 23 + (i * 9), KolomLijn, 8)
                    Next
                Else
                    Call PrintPDF(opzoekring(Kolom), Boven + 2, KolomLijn, 12)
                    If Kolom / 2 = Int(Kolom / 2) Then
                        Call ZetSymboolGeslacht(1, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    Else
                        Call ZetSymboolGeslacht(2, Boven + 2, KolomLijn + (100 * AfstandVerplaats))
                    End If
                End If
            End If
        Next
        '-------------------------
        '== onderste twee rijen
        '-------------------------
        If InitPedigree.Paramet(2) <> 3 Then  ' 3 Is uitgewokkeld
            ' Fathers in even slots 16 to 30 sit at Y 4 + (k - 16) * 35, so 16, 18 and 20 give 4,
            ' 74 and 144, the upper boxes of each pair. Only ring, sex and name fit in these
            ' 30-high boxes. X stays 443 unscaled, since this row is left out when the columns are
            ' widened.
            For Kolom = 16 To 31 Step 2
                Boven = 4 + ((Kolom - 16) * 35)
                Boven = (Boven * Intrekking) + Offset
                KolomLijn = 443
                If opzoekring(Kolom).Trim <> "" Then
                    If Leesduif(opzoekring(Kolom)) = True Then
                        Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                        Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + 100)
                        Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Else
                        Call PrintPDF(opzoekring(Kolom), Boven + 2, KolomLijn, 12)
                        Call ZetSymboolGeslacht(1, Boven + 2, KolomLijn + 100)
                    End If
                End If
            Next

            For Kolom = 17 To 31 Step 2
                ' Mothers in odd slots sit at 2 + (k - 16) * 35: slot 17 gives 37, just inside its
                ' box, which ZetKaders puts 30 below the father's at 35.
                Boven = 2 + ((Kolom - 16) * 35)
                Boven = (Boven * Intrekking) + Offset
                KolomLijn = 443
                If opzoekring(Kolom).Trim <> "" Then
                    If Leesduif(opzoekring(Kolom)) = True Then
                        Call PrintPDF(DuifringLand(DuifRing, DuifLand), Boven + 2, KolomLijn, 12)
                        Call ZetSymboolGeslacht(Val(DuifGeslacht), Boven + 2, KolomLijn + 100)
                        Call PrintPDF(Strings.Left(DuifNaam.Trim, 26), Boven + 14, KolomLijn, 8)
                    Else
                        Call PrintPDF(opzoekring(Kolom), Boven + 2, KolomLijn, 12)
                        Call ZetSymboolGeslacht(2, Boven + 2, KolomLijn + 100)
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Prefixes the ring with the upper-cased, trimmed land and a backslash, so land " nl" and ring
    ''' 123 give NL\123; with no land and ParaBool(10) the prefix is BE.
    ''' </summary>
    Private Function DuifringLand(ByVal vRing As String, ByVal vLand As String) As String
        DuifringLand = vRing
        If vLand.Trim <> "" Then
            DuifringLand = vLand.ToUpper.Trim & "\" & DuifringLand
        End If
        ' The BE prefix applies only when the land is empty, so it never stacks on a land prefix.
        If InitPedigree.ParaBool(10) = True And vLand.Trim = "" Then
            DuifringLand = "BE" & "\" & DuifringLand
        End If
    End Function
    ''' <summary>
    ''' Draws the coloured boxes and connector lines of the chart. Rectangle takes X, Y, width and
    ''' height. X marks the generation: 1 for the pigeon, 15 for the parents, then 160, 300 and 440,
    ''' times AfstandVerplaats. Boven is the Y. Heights and Y positions scale with
    ''' Intrekking and then get Offset added.
    ''' </summary>
    Private Sub ZetKaders()
        Dim Kolom As Int32
        Dim Boven As Int32
        Dim KolomLijn As Int32
        Dim Onder As Int32

        Dim box As Rectangle
        Dim sLine As Line
        Dim MyCorRad As Int32 = 0
        Dim Offset As Int32 = InitPedigree.Paramet(1) * 9
        Dim BoxBreed As Int32 = 130
        Dim BoxLang As Int32 = 800
        Dim AfstandVerplaats As Double = 1.0
        Dim Positie As Short
        ' Indices 1 to 32 are filled below; the boxes read up to 31.
        Dim Kleur(32) As Color
        Dim PrestatieKleur As String

        ' The pigeon's default colour follows its sex; any geslacht other than 1 gets the female
        ' colour.
        If Val(DuifGeslacht) = 1 Then
            Kleur(1) = New WebColor(My.Settings.BoxkleurMannelijk)
        Else
            Kleur(1) = New WebColor(My.Settings.BoxkleurVrouwelijk)
        End If

        For Positie = 1 To 32
            PrestatieKleur = KleurPrestatie(Positie)

            ' Info, Nothing or an empty value means no colour of its own: slot 1 keeps its sex
            ' colour, the others take the male colour when even and the female colour when odd.
            ' Any other text is passed to WebColor, so a prestatiekleur replaces the default, for
            ' slot 1 as well.
            Select Case PrestatieKleur.ToUpper()
                Case "INFO", "NOTHING", ""
                    If Positie <> 1 Then
                        If Positie / 2 = Int(Positie / 2) Then
                            Kleur(Positie) = New WebColor(My.Settings.BoxkleurMannelijk)
                        Else
                            Kleur(Positie) = New WebColor(My.Settings.BoxkleurVrouwelijk)
                        End If
                    End If
                Case Else
                    Kleur(Positie) = New WebColor(PrestatieKleur)
            End Select
        Next

        ' Same factor and offset rules as ZetPedigree, so boxes and text line up.
        If InitPedigree.Paramet(2) = 3 Then AfstandVerplaats = 1.3
        If InitPedigree.ParaBool(1) = True Then Offset = Offset + 150
        ' ParaBool(9) rounds every box corner with radius 5.
        If InitPedigree.ParaBool(9) = True Then MyCorRad = 5

        '== Lijn bovenaan ==
        If InitPedigree.ParaBool(8) = True Then
            ' Top rule across the page from X 1 to 575 at Y Offset.
            Kolom = Offset
            sLine = New Line(1, Kolom, 575, Kolom, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)
        End If

        ' The last generation's boxes are left out when Paramet(2) is 3, as ZetPedigree leaves out
        ' its text.
        If InitPedigree.Paramet(2) <> 3 Then    '3 = Volledige uitwaaiering
            '== Vier verticale rijen onderaan ==
            Kolom = 5
            For Positie = 16 To 31
                ' (Positie - 16) \ 2 is integer division, so slots 16 and 17 form pair 0 and slots
                ' 30 and 31 pair 7, at 5 and 495 before scaling.
                Boven = (Kolom + (((Positie - 16) \ 2) * 70)) * Intrekking + Offset
                KolomLijn = 30 * Intrekking

                ' Father box at X 440; KolomLijn here holds the box height, 30 * Intrekking, not
                ' an X.
                box = New Rectangle(440, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(Positie), 1, LineStyle.Solid)
                box.CornerRadius = MyCorRad
                MyPage.Elements.Add(box)
                ' Moving the loop counter on here makes each pass draw a father and mother pair.
                ' The loop runs 8 times (16, 18, ... 30), and Kleur is read for both indices. With
                ' p = (Positie - 16) \ 2, the pair sits at Y (5 + p * 70) * Intrekking, and the
                ' mother box is 30 * Intrekking lower.
                Positie = Positie + 1

                ' Stub from X 430 to 440 at 15 below the pair's top, half of the 30-high father
                ' box at scale 1.0.
                sLine = New Line(430, Boven + 15, 440, Boven + 15, 1, Grayscale.Black, LineStyle.Solid)
                MyPage.Elements.Add(sLine)

                box = New Rectangle(440, Boven + (30 * Intrekking), BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(Positie), 1, LineStyle.Solid)
                box.CornerRadius = MyCorRad
                MyPage.Elements.Add(box)

                ' Stub halfway down the mother box: 30 + 15 = 45 units below the pair's top,
                ' scaled.
                sLine = New Line(430, Boven + (45 * Intrekking), 440, Boven + (45 * Intrekking), 1, Grayscale.Black, LineStyle.Solid)
                MyPage.Elements.Add(sLine)

                Boven = (Kolom + (((Positie - 16) \ 2) * 70) + 30) * Intrekking + Offset
            Next
        End If

        '== Vier verticale rijen halverwege ==
        Kolom = 5
        For Positie = 8 To 15
            ' Slot k from 8 to 15 gets a 60-high box every 70 units from 5, with a connector at
            ' its middle, 30 down.
            Boven = (Kolom + ((Positie - 8) * 70)) * Intrekking + Offset
            KolomLijn = 60 * Intrekking

            ' X is 300 and the width 130, both scaled by AfstandVerplaats: 390 and 169 when
            ' widened.
            box = New Rectangle(300 * AfstandVerplaats, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(Positie), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            Boven = (Kolom + ((Positie - 8) * 70) + 30) * Intrekking + Offset
            sLine = New Line(290 * AfstandVerplaats, Boven, 300 * AfstandVerplaats, Boven, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)
        Next

        '== De bovensten rij ==
        Kolom = 15
        For Positie = 4 To 7
            ' Slots 4 to 7 get 110-high boxes every 140 units from 15: 15, 155, 295 and 435.
            Boven = (Kolom + ((Positie - 4) * 140)) * Intrekking + Offset
            KolomLijn = 110 * Intrekking
            box = New Rectangle(160 * AfstandVerplaats, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(Positie), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

        Next

        '== Lijnen van eerste kleine rij naar rij 4 - 5 - 6 - 7 ==

        Boven = (Kolom + 98) * Intrekking + Offset
        ' Kolom is still 15 here, so the four stubs sit at 113, 175, 385 and 447 before scaling
        ' and run from X 145 to the grandparent column at 160.
        sLine = New Line(145 * AfstandVerplaats, Boven, 160 * AfstandVerplaats, Boven, 1, Grayscale.Black, LineStyle.Solid)
        MyPage.Elements.Add(sLine)

        Boven = (Kolom + 160) * Intrekking + Offset
        sLine = New Line(145 * AfstandVerplaats, Boven, 160 * AfstandVerplaats, Boven, 1, Grayscale.Black, LineStyle.Solid)
        MyPage.Elements.Add(sLine)

        Boven = (Kolom + 370) * Intrekking + Offset
        sLine = New Line(145 * AfstandVerplaats, Boven, 160 * AfstandVerplaats, Boven, 1, Grayscale.Black, LineStyle.Solid)
        MyPage.Elements.Add(sLine)

        Boven = (Kolom + 432) * Intrekking + Offset
        sLine = New Line(145 * AfstandVerplaats, Boven, 160 * AfstandVerplaats, Boven, 1, Grayscale.Black, LineStyle.Solid)
        MyPage.Elements.Add(sLine)

        ' The parent layout drawn here must match the ParaBool(18) branch in ZetPedigree.
        If InitPedigree.ParaBool(18) = True Then
            '== onderste rij EEN KLEIN VIERKANTJE ==
            Kolom = 15
            Boven = Kolom * Intrekking + Offset
            KolomLijn = 170 * Intrekking

            ' Father box in the taller layout: Y 15 and 170 high.
            box = New Rectangle(15 * AfstandVerplaats, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(2), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            '== kader van de duif ==
            Kolom = 194
            Boven = Kolom * Intrekking + Offset
            KolomLijn = 172 * Intrekking

            ' The pigeon's box starts at X 1, is 130 + 3 wide before scaling and takes Kleur(1).
            box = New Rectangle(1, Boven, (BoxBreed + 3) * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(1), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            '== onderste rij EEN GROOT VIERKANT ==
            Kolom = 374
            Boven = Kolom * Intrekking + Offset
            KolomLijn = 172 * Intrekking

            box = New Rectangle(15 * AfstandVerplaats, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(3), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            '== lijn van rij eén klein vierkant naar kader van de duif ==
            Kolom = 185
            Boven = Kolom * Intrekking + Offset
            Onder = (Kolom + 8) * Intrekking + Offset
            ' The vertical links at X 80 bridge the gaps: the father box ends at 15 + 170 = 185
            ' and the pigeon box starts at 194.
            sLine = New Line(80, Boven, 80, Onder, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)

            '== lijn van drie rijen vierkantjes naar eén klein vierkant ==
            Kolom = 365
            Boven = Kolom * Intrekking + Offset
            Onder = (Kolom + 8) * Intrekking + Offset
            sLine = New Line(80, Boven, 80, Onder, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)
        Else
            '== Twee grote kaders
            Kolom = 109
            Boven = Kolom * Intrekking + Offset
            KolomLijn = 110 * Intrekking

            box = New Rectangle(15 * AfstandVerplaats, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(2), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            Kolom = 225
            Boven = Kolom * Intrekking + Offset
            KolomLijn = 110 * Intrekking

            box = New Rectangle(1, Boven, (BoxBreed + 3) * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(1), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            '== onderste rij een groot vierkant ==
            Kolom = 341
            Boven = Kolom * Intrekking + Offset
            KolomLijn = 110 * Intrekking

            box = New Rectangle(15 * AfstandVerplaats, Boven, BoxBreed * AfstandVerplaats, KolomLijn, Grayscale.Black, Kleur(3), 1, LineStyle.Solid)
            box.CornerRadius = MyCorRad
            MyPage.Elements.Add(box)

            '== lijn van rij eén van raam 1 + 2 naar onderste raam ==
            Kolom = 219
            Boven = Kolom * Intrekking + Offset
            Onder = (Kolom + 6) * Intrekking + Offset
            ' The father box ends at 109 + 110 = 219 and the pigeon box starts at 225, which this
            ' line joins; the next one joins 335 to the mother box at 341.
            sLine = New Line(80, Boven, 80, Onder, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)

            '== lijn van rij eén  van raam 3 + 4 naar onderste raam ==
            Kolom = 335
            Boven = Kolom * Intrekking + Offset
            Onder = (Kolom + 6) * Intrekking + Offset
            sLine = New Line(80, Boven, 80, Onder, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)
        End If

        If InitPedigree.ParaBool(8) = True Then
            '== Lijn onderaan ==
            Kolom = 560
            ' Bottom rule at 560 scaled: at 1.0 with Offset 9 it lies at 569.
            Boven = (Kolom * Intrekking + Offset)

            sLine = New Line(1, Boven, 575, Boven, 1, Grayscale.Black, LineStyle.Solid)
            MyPage.Elements.Add(sLine)
        End If
    End Sub
    ''' <summary>
    ''' Lays out the one-page card: ZetHoofdingFiche prints the pigeon's data and the table header
    ''' down to Y 390, then up to 32 flight lines follow from 400, ten apart, with no page break.
    ''' </summary>
    Private Sub OpmaakPDFFiche()
        Dim Kper As Int32
        Dim Prec As String
        ' Card rows start at 400, below the table header that ZetHoofdingFiche ends at 390.
        Dim rij As Double = 400

        Dim BerekendeCoef As Double
        Dim Aantal As Double
        Dim Afstand As Double
        Dim Tafel As DataTable
        Dim vQuery As String

        ' When the pigeon is not found the layout ends before any page exists, so Ietsgedrukt
        ' stays False.
        If Leesduif(RingnummerDuif) = False Then Exit Sub
        Call ZetHoofdingFiche()

        vQuery = ""
        ' TOP 32 counts every joined row, including those skipped below for an empty losplaats, so
        ' the list can hold fewer than 32 lines. With 32 printed lines the last sits at 400 + 31 *
        ' 10 = 710.
        vQuery = vQuery & "SELECT top 32 vluchtendetail.*, vluchten.* FROM vluchtendetail" _
                         & " left join vluchten on (left(vluchtendetail.sleutel,5)=vluchten.referentie" _
                         & " and vluchtendetail.ringnummer='" & Replace(RingnummerDuif, "'", "''") & "' and vluchtendetail.palmares<>'N') order by vluchten.sortdatum desc,losplaats,round(aantal) desc"

        Tafel = Init.RunQuery(InitPedigree.DataBestand, vQuery, False, Nothing)

        ' With no rows at all, the closing dash line is not drawn.
        If Tafel.Rows.Count > 0 Then
            For Kper = 0 To Tafel.Rows.Count - 1
                If Tafel.Rows(Kper).Item("losplaats").ToString.Trim <> "" Then
                    Aantal = Val(Tafel.Rows(Kper).Item("aantal"))
                    Afstand = Val(Tafel.Rows(Kper).Item("plaats"))
                    BerekendeCoef = UitmaakBerekeningen.BerekenCoef(Aantal, Afstand)
                    Prec = ""
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("losplaats").ToString, 20, "L") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("datum").ToString, 8, "L") & " "
                    ' Unlike the palmares, the card always shows soortwedstrijd, whatever
                    ' ParaBool(19) holds.
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("soortwedstrijd").ToString, 18, "L") & " "

                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("aantal").ToString, 6, "R") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("soort").ToString, 10, "L") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("plaats").ToString, 5, "R") & " "
                    Prec = Prec & Init.Dt.EuroGetal(Str(BerekendeCoef), 7, 4, "R") & " "
                    Prec = Prec & Init.Dt.FnLRC(Tafel.Rows(Kper).Item("snelheid").ToString, 12, "R")

                    Call PrintPDF(Prec, rij, 2, 10)
                    rij = rij + 10
                End If
            Next
            Call PrintPDF(New String("-", 93), rij, 2, 10)
        End If

        Tafel = Nothing
    End Sub
    ''' <summary>
    ''' Prints two columns: labelled fields at X 2 from Y 80 and the info text at X 300 from the
    ''' same Y. The 6 fields, 15 prestaties and 8 further fields fill Y 80 to 360, so the dash line
    ''' at 370 and the titles at 380 follow right after.
    ''' </summary>
    Private Sub ZetHoofdingFiche()
        Dim vLijn As String = ""
        Dim rij As Double = 0

        MyPage = New Page(PageSize.Letter, PageOrientation.Portrait)
        ' Letter portrait page, the only page of the card.
        MyPage.Dimensions.SetMargins(10, 10, 0, 0)
        PDFDocument.Pages.Add(MyPage)

        FontType = ceTe.DynamicPDF.Font.CourierBold
        Call PrintPDF(InitPedigree.LicentieNaam, 1, 2, 18)
        Call PrintPDF(InitPedigree.LicentieAdres, 19, 2, 16)
        Call PrintPDF(InitPedigree.LicentieGemeente, 33, 2, 16)
        Call PrintPDF(InitPedigree.LicentieTelefoon, 48, 2, 10)
        Call PrintPDF(InitPedigree.LicentieEmailadres, 58, 2, 10)
        Call PrintPDF(New String("-", 93), 70, 2, 10)


        rij = 80


        vLijn = ""
        ' PadRight(14) puts every colon at the same column in the monospaced font.
        vLijn = vLijn & InitPedigree.trimTaal("Ringnummer\Baque", Init.Taalcode).PadRight(14) & " : " & DuifRing
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Naam\Nom", Init.Taalcode).PadRight(14) & " : " & DuifNaam
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Geslacht\Sexe", Init.Taalcode).PadRight(14) & " : " & InitPedigree.GeslachtsCode(Val(DuifGeslacht))
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Kleur\Couleur", Init.Taalcode).PadRight(14) & " : " & DuifKleur
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Vader\Père", Init.Taalcode).PadRight(14) & " : " & DuifVader
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Moeder\Mère", Init.Taalcode).PadRight(14) & " : " & DuifMoeder
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        ' Prestaties
        For i As Int32 = 1 To 15
            vLijn = ""
            ' Prestatie lines carry no label of their own, only the padded blank pair and the
            ' colon.
            vLijn = vLijn & InitPedigree.trimTaal(" \ ", Init.Taalcode).PadRight(14) & " : " & DuifPres(i)
            Call PrintPDF(vLijn, rij, 2, 10)
            rij = rij + 10
        Next

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Verkocht\Cédé", Init.Taalcode).PadRight(14) & " : " & DuifVerkocht
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Datum\Date", Init.Taalcode).PadRight(14) & " : " & DuifVerkochtDatum
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Aangekocht\Acheté", Init.Taalcode).PadRight(14) & " : " & DuifAangekocht
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Datum\Date", Init.Taalcode).PadRight(14) & " : " & DuifAangekochtDatum
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        ' InitPedigree.JaNeeCode formats the eigenkweek, ophok and kweekduif values.
        vLijn = vLijn & InitPedigree.trimTaal("Eigen kweek\Propre élévage", Init.Taalcode).PadRight(14) & " : " & InitPedigree.JaNeeCode(DuifEigenkweek)
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Op hok\Au pigeonnier", Init.Taalcode).PadRight(14) & " : " & InitPedigree.JaNeeCode(DuifOphok)
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Kweekduif\Pigeon élévage", Init.Taalcode).PadRight(14) & " : " & InitPedigree.JaNeeCode(Duifkweekduif)
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        vLijn = ""
        vLijn = vLijn & InitPedigree.trimTaal("Land\Pays", Init.Taalcode).PadRight(14) & " : " & DuifLand
        Call PrintPDF(vLijn, rij, 2, 10)
        rij = rij + 10

        ' The info text is padded or cut to 800 characters and printed as 20 slices of 40; slice k
        ' starts at 40k - 39, so slice 2 holds characters 41 to 80. Text beyond 800 characters is
        ' not shown.
        Dim Info As String = Strings.Left(DuifInfo & Space(800), 800)
        ' The info column reuses Y 80 so it runs beside the field column, ending at 270.
        rij = 80
        For Kper As Int32 = 1 To 20
            vLijn = Mid(Info, (Kper * 40) - 39, 40)
            Call PrintPDF(vLijn, rij, 300, 10)
            rij = rij + 10
        Next
        ' Set outright to 370, which equals the last field line at 360 plus 10.
        rij = 370
        Call PrintPDF(New String("-", 93), rij, 2, 10)

        rij = rij + 10
        vLijn = ""
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Losplaats\Lieux de lâcher", ""), 20, "L") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Datum\Date", ""), 8, "L") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Soort\Sorte", ""), 18, "L") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Categorie\Catégorie", ""), 17, "C") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Plaats\Place", ""), 5, "R") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Coef\Coef", ""), 7, "R") & " "
        vLijn = vLijn & Init.Dt.FnLRC(InitPedigree.trimTaal("Snelheid\Vitesse", ""), 12, "R")
        Call PrintPDF(vLijn, rij, 2, 10)

        rij = rij + 10
        Call PrintPDF(New String("-", 93), rij, 2, 10)
        Ietsgedrukt = True
    End Sub

    ''' <summary>
    ''' Loads one bird by ring into the shared Duif* fields and returns True when duiven has a
    ''' matching row. All fields are cleared first, so after a miss they are empty rather than left
    ''' from the previous bird.
    ''' </summary>
    Private Function Leesduif(ByVal vRingnummer As String) As Boolean
        Dim vQuery As String
        Dim TafelData As DataTable
        Dim Lijn As Integer = -1

        Leesduif = False

        DuifRing = ""
        DuifNaam = ""
        DuifGeslacht = ""
        DuifKleur = ""
        DuifVader = ""
        DuifMoeder = ""

        For i As Int16 = 1 To 15
            DuifPres(i) = ""
        Next

        DuifVerkocht = ""
        DuifVerkochtDatum = ""
        DuifAangekocht = ""
        DuifAangekochtDatum = ""
        DuifEigenkweek = ""
        DuifOphok = ""
        Duifkweekduif = ""
        DuifLand = ""
        DuifFoto1Bestand = ""
        DuifFoto2bestand = ""
        DuifInfo = ""
        DuifKleurPrestatie = ""

        ' Quotes are doubled so the ring fits in the SQL literal.
        vQuery = "select * from duiven where ringnummer='" & Replace(vRingnummer, "'", "''") & "'"

        TafelData = Init.RunQuery(InitPedigree.DataBestand, vQuery, False, Nothing)

        ' Only row 0 is read, even when several rows share the ring.
        If TafelData.Rows.Count > 0 Then

            DuifRing = TafelData.Rows(0).Item("ringnummer").ToString
            DuifNaam = TafelData.Rows(0).Item("naam").ToString
            DuifGeslacht = TafelData.Rows(0).Item("geslacht").ToString
            DuifKleur = TafelData.Rows(0).Item("kleur").ToString
            DuifVader = TafelData.Rows(0).Item("vader").ToString
            DuifMoeder = TafelData.Rows(0).Item("moeder").ToString

            DuifPres(1) = TafelData.Rows(0).Item("prestatie1").ToString
            DuifPres(2) = TafelData.Rows(0).Item("prestatie2").ToString
            DuifPres(3) = TafelData.Rows(0).Item("prestatie3").ToString
            DuifPres(4) = TafelData.Rows(0).Item("prestatie4").ToString
            DuifPres(5) = TafelData.Rows(0).Item("prestatie5").ToString
            DuifPres(6) = TafelData.Rows(0).Item("prestatie6").ToString
            DuifPres(7) = TafelData.Rows(0).Item("prestatie7").ToString
            DuifPres(8) = TafelData.Rows(0).Item("prestatie8").ToString
            DuifPres(9) = TafelData.Rows(0).Item("prestatie9").ToString
            DuifPres(10) = TafelData.Rows(0).Item("prestatie10").ToString
            DuifPres(11) = TafelData.Rows(0).Item("prestatie11").ToString
            DuifPres(12) = TafelData.Rows(0).Item("prestatie12").ToString
            DuifPres(13) = TafelData.Rows(0).Item("prestatie13").ToString
            DuifPres(14) = TafelData.Rows(0).Item("prestatie14").ToString
            DuifPres(15) = TafelData.Rows(0).Item("prestatie15").ToString

            DuifVerkocht = TafelData.Rows(0).Item("verkocht").ToString
            DuifVerkochtDatum = TafelData.Rows(0).Item("verkochtdatum").ToString
            DuifAangekocht = TafelData.Rows(0).Item("aangekocht").ToString
            DuifAangekochtDatum = TafelData.Rows(0).Item("aangekochtdatum").ToString
            ' CType to String raises an InvalidCastException on a DBNull value, while the ToString
            ' calls around it turn DBNull into an empty string.
            DuifEigenkweek = CType(TafelData.Rows(0).Item("eigenkweek"), String)
            DuifOphok = CType(TafelData.Rows(0).Item("ophok"), String)
            Duifkweekduif = TafelData.Rows(0).Item("kweekduif").ToString
            DuifLand = TafelData.Rows(0).Item("land").ToString
            DuifFoto1Bestand = TafelData.Rows(0).Item("foto1").ToString
            DuifFoto2bestand = TafelData.Rows(0).Item("foto2").ToString
            DuifInfo = TafelData.Rows(0).Item("info").ToString

            ' prestatiekleur reaches KleurPrestatie through vulringen and from there the box
            ' colours in ZetKaders.
            DuifKleurPrestatie = TafelData.Rows(0).Item("prestatiekleur").ToString

            Leesduif = True
        End If
        TafelData = Nothing
    End Function

    ''' <summary>
    ''' Rij is the Y and Kol the X, swapped into Label's X, Y order. Each label is 1000 wide and 10
    ''' high in the current FontType.
    ''' </summary>
    Private Sub PrintPDF(ByVal vTekst As String, ByVal Rij As Double, ByVal Kol As Double, ByVal VfontSize As Single)
        ' === In het PDF-document afdrukken ===
        Dim PDFlbl As New Label(vTekst, Kol, Rij, 1000, 10, FontType, VfontSize)
        ' Elements go to whatever page MyPage holds, so a new page must be set before printing
        ' onto it.
        MyPage.Elements.Add(PDFlbl)
    End Sub

    ''' <summary>
    ''' Disposes the form on close as well as at the end of Start.
    ''' </summary>
    Private Sub FrmAfdrukPediPal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub btnEinde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
