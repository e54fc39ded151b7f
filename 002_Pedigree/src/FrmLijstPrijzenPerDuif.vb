' Builds a per-pigeon prize report as a PDF. On load, the combo box is filled with one entry per
' distinct ring number, country code and name found in vluchtendetail. When the user commits a
' selection, the ring number is cut back out of the entry text and all race rows for that ring are
' queried. AfdrukPrijzenPerRingnummer then writes those rows to A4 pages through the drawing
' helpers, which share the MyPage and PDFDocument fields. The PDF is saved and opened at the end.
Imports ADODB
Imports Pedigree.InitPedigree
Imports NorteBex
Imports ceTe.DynamicPDF

Public Class FrmLijstPrijzenPerDuif
    Sub New()
        ' Deze aanroep is vereist door de Windows Form Designer.
        InitializeComponent()
        ' Voeg eventuele initialisaties na de InitializeComponent()-aanroep toe.
    End Sub
    ''' <summary>
    ''' Sets the captions from two-language strings, with the variants separated by a backslash, and
    ''' links the form to help topic 51.
    ''' </summary>
    Private Sub Taalzetter()
        Me.Text = InitPedigree.trimTaal("Prijzen per duif\Prix par pigeon", "")
        Me.btnEinde.Text = InitPedigree.trimTaal("Einde\Fin", "")
        DthokbeheerHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        DthokbeheerHelp.SetHelpKeyword(Me, 51)
    End Sub
    #Region "Variablen ptintmachine"
    ''' <summary>
    ''' MyPage is the page being drawn and PDFDocument is the output document. Both are replaced at
    ''' each new page or document, so every drawing helper works on whatever these fields hold at
    ''' the time of the call.
    ''' </summary>
    Dim MyPage As ceTe.DynamicPDF.Page
    Dim PDFDocument As ceTe.DynamicPDF.Document
    #End Region

    Private Sub FrmLijstPrijzenPerDuif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Taalzetter()
        ' Only the list is filled on load. No report is printed until the user picks an entry.
        OpzoekenDuiven()
    End Sub

    Private Sub btnEinde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEinde.Click
        Me.Close()
    End Sub

    Private Sub FrmLijstPrijzenPerDuif_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
     Private Sub OpzoekenDuiven()
        Dim Database As String = DataBestand
        Dim Sql As String = ""

        ' Grouping on all three columns gives one list entry per distinct combination. A ring that
        ' appears with two different names therefore shows up twice.
        Sql = "Select ringnummer,landcode,naam from vluchtendetail group by ringnummer,landcode,naam order by ringnummer desc"

        Me.Cursor = Cursors.WaitCursor

        'Return Value
        Dim Tafel As DataTable = RunQuery(Database, Sql, False, Nothing)
        Me.Cursor = Cursors.Default

        LoadListBoxRingen(Tafel)
    End Sub
    Private Sub LoadListBoxRingen(ByVal vTafelringen As DataTable)
        Dim I As Long
        cbbRingnummers.Items.Clear()

        Dim Land As String
        Dim ringnummer As String
        Dim naam As String
        Dim Ringveld As String

        ' Each entry is built as country, a dash, the ring field and then the name. The selection
        ' handler depends on this layout to read the ring number back out.
        For i = 0 To vTafelringen.Rows.Count - 1

            Land = Dt.FnLRC(vTafelringen.Rows(i)("landcode").ToString.Trim, 2, "L")
            ' An empty country code falls back to BE, both in the list and in the report header.
            If Land.Trim = "" Then Land = "BE"

            ringnummer = Dt.FnLRC(vTafelringen.Rows(i)("ringnummer").ToString.Trim, 12, "L")
            naam = Dt.FnLRC(vTafelringen.Rows(i)("naam").ToString.Trim, 20, "L")
            Ringveld = Land & "-" & ringnummer & " " & naam

            cbbRingnummers.Items.Add(Ringveld)
        Next i
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted. Preselecting the
        ' first entry therefore does not print anything.
        If cbbRingnummers.Items.Count > 0 Then cbbRingnummers.SelectedIndex = 0
    End Sub
    Private Sub cbbRingnummer_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbRingnummers.SelectionChangeCommitted
        Dim Database As String
        Dim Sql As String
        Dim ring As String
        Dim ringnummer As String

        ' The text of the entry is read back from the list, not taken from the query result.
        ring = cbbRingnummers.Items(cbbRingnummers.SelectedIndex)
        Database = DataBestand
        Sql = ""

        ' Assumes the country part takes two characters. Characters 1 to 3 are then "BE-", so the
        ' ring field starts at character 4 and is 12 long. Trim removes the padding before the
        ' text is compared with trim(ringnummer) in SQL.
        ringnummer = Mid(ring, 4, 12).Trim
        Sql = "Select vluchten.*, vluchtendetail.* from vluchtendetail inner join vluchten "
        ' Single quotes in the ring number are doubled so that they stay inside the SQL literal. A
        ' detail row is matched to its race when the first five characters of sleutel equal
        ' vluchten.referentie.
        Sql &= "on (trim(ringnummer)='" & ringnummer.Replace("'", "''") & "' and left(vluchtendetail.sleutel,5) = vluchten.referentie) "
        ' Sorting by date and then by release site keeps the rows of one race next to each other.
        ' The printing loop relies on this to group them under a single heading.
        Sql &= "order by sortdatum desc,losplaats,val(aantal) desc"

        Me.Cursor = Cursors.WaitCursor

        'Return Value
        Dim Tafel As DataTable = RunQuery(Database, Sql, False, Nothing)
        Me.Cursor = Cursors.Default
        'Return Value
        If Tafel.Rows.Count = 0 Then Exit Sub 'signaal
        AfdrukPrijzenPerRingnummer(Tafel)
    End Sub
    ''' <summary>
    ''' Walks the rows once. The first row also creates the document, the first page and the header.
    ''' Each row adds a detail line, and the last row closes the page and writes the file. Rij is
    ''' the vertical position in points on the current page.
    ''' </summary>
    Private Sub AfdrukPrijzenPerRingnummer(ByVal vtafel As DataTable)
        'een duif kan aan verschillende categoriecodes deelnemen in een zelfde wedfstrijd b.v. jong en normaal.
        'toch gepusht als meerdere duiven

        Dim wimpel As String
        Dim wimpelold As String = ""
        Dim Rij As Double
        Dim totaal As String = ""
        Dim n As Integer
        Dim Diploma As String

        Dim Losplaats As String
        Dim datum As String
        Dim soortwedstrijd As String
        Dim Lokaal As String
        Dim categorienummer As String
        Dim soort As String
        Dim categoriecode As String
        Dim Aantal As String
        Dim ingekorfd As String
        Dim afgegeven As String
        Dim snelheid As String
        Dim plaats As String
        Dim prijsgeld As String
        Dim Prijs As String
        Dim Snelheidsfactor As String
        Dim Soortwed As String

        Dim LicentieNationaalNummer As String
        Dim LicentieNaam As String
        Dim LicentieGemeente As String
        Dim ISODuif As String = ""
        Dim Land As String


        Me.Cursor = Cursors.WaitCursor
        For n = 0 To vtafel.Rows.Count - 1

            ' The document and header are built inside the loop, so they exist only when there is
            ' at least one row. The caller has already returned on an empty table.
            If n = 0 Then
                PrintenNieuw("@DocumentNew")
                PrintenNieuw("@PageNewPortrait")

                LicentieNationaalNummer = InitPedigree.LicentieNationaalNummer
                LicentieNaam = InitPedigree.LicentieNaam
                LicentieGemeente = InitPedigree.LicentieGemeente
                Land = Dt.FnLRC(vtafel.Rows(0)("landcode").ToString.Trim, 2, "L")
                ISODuif = Dt.FnLRC(vtafel.Rows(0)("ringnummer").ToString.Trim, 15, "R")
                If Land.Trim = "" Then Land = "BE"
                ISODuif = Dt.FnLRC(Land & "-" & ISODuif.Trim, 13, "L")

                Diploma = InitPedigree.trimTaal("Prijzen\Prix", Init.Taalcode) & " :  " & ISODuif.Trim & "   " & LicentieNationaalNummer & " " & LicentieNaam.Trim & " " & LicentieGemeente.Trim
                PrintenNieuw(Diploma, 1, 1, 13, True)
                TekenHorizontaal(1, 18, 570, 0.4)
                ' The column captions are spaced to line up with the widths used for the detail
                ' fields. This works because every label is drawn in fixed-width Courier.
                Diploma = InitPedigree.trimTaal("Wedstrijd                                     Ing     Pl  Af     Snelheid    Prijs     Coef\Concours                                      Enl     Pl  Ma      Vitesse     Prix     Coef", "")
                PrintenNieuw(Diploma, 1, 22, 10)

                TekenHorizontaal(1, 37, 570, 0.4)

                ' Starting at 29 means the first race puts an empty line at 29 and its heading at
                ' 39, just below the rule at 37.
                Rij = 29
            End If

            Losplaats = Dt.FnLRC(vtafel.Rows(n)("losplaats").ToString.Trim, 20, "L")
            datum = Dt.FnLRC(vtafel.Rows(n)("datum").ToString.Trim, 8, "L")
            soortwedstrijd = Dt.FnLRC(vtafel.Rows(n)("soortwedstrijd").ToString.Trim, 20, "L")
            Lokaal = Dt.FnLRC(vtafel.Rows(n)("lokaal").ToString.Trim, 20, "L")
            categorienummer = Dt.FnLRC(vtafel.Rows(n)("categorienummer").ToString.Trim, 2, "R")
            soort = Dt.FnLRC(vtafel.Rows(n)("soort").ToString.Trim, 14, "R")
            categoriecode = vtafel.Rows(n)("categoriecode").ToString.Trim
            Aantal = Dt.FnLRC(vtafel.Rows(n)("aantal").ToString.Trim, 5, "R")
            ingekorfd = Dt.FnLRC(vtafel.Rows(n)("ingekorfd").ToString.Trim, 5, "R")
            afgegeven = Dt.FnLRC(vtafel.Rows(n)("afgegeven").ToString.Trim, 3, "R")
            snelheid = Dt.FnLRC(vtafel.Rows(n)("snelheid").ToString.Trim, 12, "R")
            plaats = Dt.FnLRC(vtafel.Rows(n)("plaats").ToString.Trim, 5, "R")
            prijsgeld = Dt.EuroGetal(vtafel.Rows(n)("prijsgeld").ToString.Trim, 8, 2, "R")

            ' Release site plus date is the grouping key. Consecutive rows with the same key
            ' belong to the same race and are printed without a new heading.
            wimpel = Losplaats.Trim & datum.Trim

            ' Place as a percentage of the number of birds in the category. For example, place 5
            ' out of 200 gives 2.5.
            Snelheidsfactor = Dt.EuroGetal((Val(plaats) / Val(Aantal) * 100).ToString, 8, 4, "R")

            ' Prijs is a running count of rows across the whole report, not a value taken from the
            ' row.
            Prijs = Dt.EuroGetal((n + 1).ToString, 3, 0, "R")

            Soortwed = soortwedstrijd
            If soortwedstrijd.Trim = "" Then Soortwed = Lokaal
            ' Parameter 19 forces the local name even when a race type is filled in.
            If ParaBool(19) Then Soortwed = Lokaal '  0 ='naam van de wedstrijd sw 1= Lokaal 

            ' A row with a new key gets a blank line and a bold date and release site line before
            ' its detail line. A row with the same key only adds its detail line, one line below
            ' the previous one.
            If wimpel = wimpelold Then
                totaal = ""
                totaal = totaal & Soortwed & " "
                totaal = totaal & Aantal & " "
                totaal = totaal & Dt.FnLRC(soort.Trim, 16, "L") & " "
                totaal = totaal & Dt.FnLRC("(" & ingekorfd.Trim & ")", 6, "R") & " "
                totaal = totaal & plaats & " "
                totaal = totaal & afgegeven & " "
                totaal = totaal & snelheid & " "
                totaal = totaal & prijsgeld & " "
                totaal = totaal & Snelheidsfactor & " "

                totaal = totaal & Prijs
                PrintenNieuw(totaal, 1, Rij, 10, False)
            Else
                totaal = ""
                PrintenNieuw(totaal, 1, Rij, 10, False)
                Rij = Rijteller(Rij)

                totaal = totaal & datum & " "
                totaal = totaal & Losplaats & " "
                PrintenNieuw(totaal, 1, Rij, 10, True)

                Rij = Rijteller(Rij)
                totaal = ""
                totaal = totaal & Soortwed & " "
                totaal = totaal & Aantal & " "
                totaal = totaal & Dt.FnLRC(soort.Trim, 16, "L") & " "
                totaal = totaal & Dt.FnLRC("(" & ingekorfd.Trim & ")", 6, "R") & " "
                totaal = totaal & plaats & " "
                totaal = totaal & afgegeven & " "
                totaal = totaal & snelheid & " "
                totaal = totaal & prijsgeld & " "
                totaal = totaal & Snelheidsfactor & " "

                totaal = totaal & Prijs
                PrintenNieuw(totaal, 1, Rij, 10, False)
                wimpelold = wimpel
            End If

            ' Only the last row closes the page. Other rows just advance Rij, and Rijteller starts
            ' a new page when the bottom is reached.
            If n = vtafel.Rows.Count - 1 Then
                TekenHorizontaal(1, 820, 570, 0.4)
                PrintenNieuw("@PageEnd")
                ' The file name is built from the output path, a language-dependent prefix, the
                ' licence number and the ring label, so printing the same pigeon again targets the
                ' same file.
                Dim FileName As String = InitPedigree.Pat & trimTaal("Prijzen_\Prix_", "") & InitPedigree.LicentieNationaalNummer & "_" & ISODuif & ".pdf"
                Try
                    ' Errors from saving or from opening the file with its associated program are
                    ' shown in a message box. The cursor is still reset afterwards.
                    PDFDocument.Draw(FileName)
                    System.Diagnostics.Process.Start(FileName)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                Rij = Rijteller(Rij)
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub PrintenNieuw(ByVal Tekst As String, Optional ByVal Kol As Double = 1, Optional ByVal Rij As Double = 1, _
           Optional ByVal Fontgrote As Double = 9, Optional ByVal FontDubbel As Boolean = False, _
           Optional ByVal FontNaam As String = "")
        ' Texts starting with @ are commands for the document and its pages. Any other text is
        ' drawn as a label, so text exactly equal to a command cannot be printed.
        Select Case Tekst
            Case "@DocumentNew"
                DocumentNieuw()
            Case "@PageNewPortrait"
                PaginaNieuw(1)
            Case "@PageNewLandscape"
                PaginaNieuw(2)
            Case "@PageEnd"
                PaginaEinde()
            Case Else
                PrintPDFNieuw(Tekst, Kol, Rij, Fontgrote, FontDubbel, FontNaam)
        End Select
    End Sub
    Private Sub PrintPDFNieuw(ByVal vTekst As String, _
                      ByVal vKol As Double, _
                      ByVal vRij As Double, _
                      ByVal VfontSize As Single, _
                      ByVal vBold As Boolean, _
                      Optional ByRef FontNaam As String = "")


        Dim PDFFont As ceTe.DynamicPDF.Font

        ' Both fonts are Courier, which keeps the padded columns aligned. The bold variant is used
        ' for the title and the race headings.
        If vBold Then
            PDFFont = ceTe.DynamicPDF.Font.CourierBold
        Else
            PDFFont = ceTe.DynamicPDF.Font.Courier
        End If

        Dim PDFLabel As New ceTe.DynamicPDF.PageElements.Label(vTekst, vKol, vRij, 1000, 10, PDFFont, VfontSize)
        MyPage.Elements.Add(PDFLabel)
    End Sub
    ''' <summary>
    ''' Replaces MyPage without adding the old page to the document. PaginaEinde must run before
    ''' this, or the previous page is lost.
    ''' </summary>
    Private Sub PaginaNieuw(ByVal vOrient As Short)
        If vOrient = 1 Then
            MyPage = New Page(ceTe.DynamicPDF.PageSize.A4, ceTe.DynamicPDF.PageOrientation.Portrait)
        Else
            MyPage = New Page(ceTe.DynamicPDF.PageSize.A4, ceTe.DynamicPDF.PageOrientation.Landscape)
        End If

        MyPage.Dimensions.SetMargins(10, 10, 0, 0)
    End Sub
    Private Sub PaginaEinde()
        ' Requires DocumentNieuw to have run first, because PDFDocument is only assigned there.
        PDFDocument.Pages.Add(MyPage)
    End Sub
    Private Sub DocumentNieuw()
        PDFDocument = New Document()
    End Sub
    Private Sub TekenHorizontaal(ByVal Links As Single, ByVal Boven As Single, ByVal VerteZijwaards As Single, _
            Optional ByVal Dikte As Single = 0.4)
        ' A thickness of 0 is treated as the default 0.4.
        If Dikte = 0 Then Dikte = 0.4

        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Links, Boven, (Links + VerteZijwaards), Boven, _
                                               Dikte, ceTe.DynamicPDF.Grayscale.Black, ceTe.DynamicPDF.LineStyle.Solid))
    End Sub
    Private Sub TekenVertikaal(ByVal Links As Single, ByVal Boven As Single, ByVal VerteOnderwaards As Single, _
                Optional ByVal Dikte As Single = 0.4)
        If Dikte = 0 Then Dikte = 0.4

        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(Links, Boven, Links, (Boven + VerteOnderwaards), _
                                               Dikte, ceTe.DynamicPDF.Grayscale.Black, ceTe.DynamicPDF.LineStyle.Solid))
    End Sub
    Private Sub TekenRechthoek(ByVal Links As Single, ByVal Boven As Single, ByVal Breedte As Single, ByVal Hoogte As Single, _
                        Optional ByVal Dikte As Single = 0.4)
        If Dikte = 0 Then Dikte = 0.4

        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Links, Boven, Breedte, Hoogte, Dikte, _
                                            ceTe.DynamicPDF.LineStyle.Solid))
    End Sub
    ''' <summary>
    ''' Moves down one 10-point line. For example, 805 becomes 815, which is past 810, so the
    ''' current page gets a bottom rule at 820 and is added to the document. A new portrait page
    ''' with a rule at the top is then started, and the position restarts at 5.
    ''' </summary>
    Private Function Rijteller(ByVal vRij As Double) As Double
        vRij = vRij + 10

        If vRij > 810 Then

            TekenHorizontaal(1, 820, 570, 0.4)
            PrintenNieuw("@PageEnd")

            PrintenNieuw("@PageNewPortrait")

            TekenHorizontaal(1, 1, 570, 0.4)
            vRij = 5
        End If
        Return vRij
    End Function
End Class
