Imports System.IO
Imports Pedigree

''' <summary>
''' Breeding (FrmKweek), the pedigree prints and XML (FrmAfdrukPediPal) and the prizes per pigeon
''' (FrmLijstPrijzenPerDuif). The races have no entry screen: they are filled through SQL.
''' </summary>
Public Class KweekTests

    Private Shared Function Sql(ByVal Opdracht As String) As DataTable
        ' Every test in this class works on pedigree.mdb in the current data folder.
        Return Init.RunQuery("pedigree.mdb", Opdracht)
    End Function

    ''' <summary>
    ''' A new data folder (with the viewer's log) holding four generations around 26-100001, an
    ''' unrelated hen, its photo, and races: three of 26-100001 (two at Noyon on one day), one of
    ''' its father.
    ''' </summary>
    Private Shared Function Stamboom() As FrmHoofdmenu
        ' The viewer log is written into the data folder so that Bekeken can read it later.
        Dim Hoofdmenu As FrmHoofdmenu = NieuweDataMap()
        Environment.SetEnvironmentVariable("VIEWER_LOG", Path.GetFullPath("viewer.log"))
        ' Each entry is ring, name, sex, father, mother; sex 1 is a cock and 2 a hen, as the sex
        ' assertions further down show.
        For Each Rij As String In {"26-100001,Kampioen,1,25-200001,25-200002", "25-200001,Vader Blauw,1,24-300001,24-300002", "25-200002,Moeder Rosse,2,24-300003,24-300004",
                "24-300001,Grootvader,1,23-400001,", "24-300004,Grootmoeder,2,,", "23-400001,Overgrootvader,1,22-500001,", "20-999999,Vreemde,2,,"}
            ' Each comma becomes "','", so "24-300004,Grootmoeder,2,," turns into five quoted
            ' values, with '' for the missing parents, followed by 'Info Grootmoeder'.
            Sql("insert into duiven (ringnummer,naam,geslacht,vader,moeder,info) values ('" & Rij.Replace(",", "','") & "','Info " & Rij.Split(","c)(1) & "')")
        Next
        Sql("update duiven set land='NL',foto1='kampioen.png' where ringnummer='26-100001'")
        ' Each race has a reference, site, printed date, kind, number of entries and a sortable
        ' date; races 00002 and 00003 are both at Noyon on 15-05-25.
        For Each Rij As String In {"'00001','Bourges','01-06-25','Nationaal','400','2025-06-01'", "'00002','Noyon','15-05-25','Provinciaal','800','2025-05-15'",
                "'00003','Noyon','15-05-25','Provinciaal','300','2025-05-15'", "'00004','Arras','01-05-25','Lokaal','200','2025-05-01'"}
            Sql("insert into vluchten (referentie,losplaats,datum,soortwedstrijd,aantal,sortDatum) values (" & Rij & ")")
        Next
        ' The detail key is the race reference followed by three digits; the last race belongs to
        ' the father and has no country code.
        For Each Rij As String In {"'00001001','12','NL','26-100001','Kampioen'", "'00002001','3','NL','26-100001','Kampioen'",
                "'00003001','1','NL','26-100001','Kampioen'", "'00004001','5','','25-200001','Vader Blauw'"}
            Sql("insert into vluchtendetail (sleutel,plaats,landcode,ringnummer,naam,palmares) values (" & Rij & ",'J')")
        Next
        ' A 40 × 60 image is saved as the champion's photo; the pedigree test finds these sizes in
        ' the PDF.
        Using Foto As New Bitmap(40, 60)
            ' The photo folder's backslashes are turned into the platform separator so that the
            ' path works on Linux.
            Foto.Save(InitPedigree.PatFotos.Replace("\"c, Path.DirectorySeparatorChar) & "kampioen.png")
        End Using
        Return Hoofdmenu
    End Function

    ''' <summary>Answers Openen > Pedigree's ring question with Ring and its menu with choice Keuze (from 1).</summary>
    Private Shared Sub Pedigreemenu(ByVal Hoofdmenu As FrmHoofdmenu, ByVal Ring As String, ByVal Keuze As Integer)
        ' Both dialog handlers are registered before the click, because the ring question and the
        ' menu open modally, one after the other, inside it.
        BijDialoog(Of NorteBex.frmInputDTBox)(
            Sub(Vraag)
                Vraag.InputDT1.Tekst = Ring
                Vraag.btnOK.PerformClick()
            End Sub)
        ' Keuze counts from 1, so choice 1 clicks the button at index 0.
        BijDialoog(Of NorteBex.FrmMenuMidden)(Sub(Menu) CType(Menu.panKnoppen.Controls(Keuze - 1), Button).PerformClick())
        Hoofdmenu.PedigreeToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Saves the next XML in the data folder: Mono's dialog opens in the folder it last used (kept in
    ''' ~/.mono), so the suggested name gets the data folder.
    ''' </summary>
    Private Shared Sub BijOpslaan()
        BijVenster("DialogForm",
            Sub(Opslaan)
                For Each Naam As ComboBox In Opslaan.Controls.OfType(Of ComboBox)()
                    ' Only the file-name box, whose text starts with Pedigree_, is changed, and it
                    ' gets a full path in the current folder.
                    If Naam.Text.StartsWith("Pedigree_") Then Naam.Text = Path.GetFullPath(Naam.Text)
                Next
                ' The dialog's accept button saves the file.
                Opslaan.AcceptButton.PerformClick()
            End Sub)
    End Sub

    ''' <summary>A user's click or choice where there is no PerformClick (label, grid row, combo item).</summary>
    Private Shared Sub Gebruik(ByVal Besturing As Control, Optional ByVal Methode As String = "OnClick")
        ' OnClick and similar handlers are protected, so reflection calls them with empty event
        ' arguments, as a real click would.
        Besturing.GetType.GetMethod(Methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Besturing, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks row Rij of the look-up list that opens next; Lijst gets the list's column 1.</summary>
    Private Shared Sub KiesInLijst(ByVal Rij As Integer, Optional ByVal Lijst As List(Of String) = Nothing)
        BijDialoog(Of FrmOpzoeken)(
            Sub(Opzoeken)
                ' All rows are read, before a row is picked, from column 1, which holds the key
                ' values the tests compare.
                For i As Integer = 0 To Opzoeken.dg.RowCount - 1
                    If Lijst IsNot Nothing Then Lijst.Add(Opzoeken.dg.Item(1, i).Value.ToString.Trim)
                Next
                ' Rij counts from 0; setting the current cell and then firing the grid's click
                ' selects that row.
                Opzoeken.dg.CurrentCell = Opzoeken.dg.Item(1, Rij)
                Gebruik(Opzoeken.dg)
            End Sub)
    End Sub

    ''' <summary>Types Waarden into the grid's cells from (0, Rij) on, as the keyboard does.</summary>
    Private Shared Sub TypRij(ByVal Kweek As FrmKweek, ByVal Rij As Integer, ByVal ParamArray Waarden() As String)
        ' The grid gets the focus first so that each cell made current opens its editor, whose
        ' text is then set.
        Kweek.dg.Focus()
        For Kolom As Integer = 0 To Waarden.Length - 1
            Kweek.dg.CurrentCell = Kweek.dg.Item(Kolom, Rij)
            Kweek.dg.EditingControl.Text = Waarden(Kolom)
        Next
        ' Moving to column 5 leaves the last typed cell, which commits its value.
        Kweek.dg.CurrentCell = Kweek.dg.Item(5, Rij)
    End Sub

    ''' <summary>The text of a PDF, one drawn line a line (none while it is being written).</summary>
    Private Shared Function PdfTekst(ByVal Bestand As String) As String
        ' The old output is deleted first, so a failed pdftotext run gives "" and not the text of
        ' an earlier PDF.
        File.Delete("pdf.txt")
        Shell("pdftotext -raw """ & Bestand & """ pdf.txt", AppWinStyle.Hide, True)
        Return If(File.Exists("pdf.txt"), File.ReadAllText("pdf.txt"), "")
    End Function

    ''' <summary>The files handed to the viewer so far, once Bestand is among them (the viewer runs apart).</summary>
    Private Shared Function Bekeken(Optional ByVal Bestand As String = "") As String
        Dim Log As String = ""
        ' Polls for up to 50 × 100 ms = 5 s. With the default "" the Contains test always holds,
        ' so the loop ends as soon as the log has any text.
        For Poging As Integer = 1 To 50
            If File.Exists("viewer.log") Then Log = File.ReadAllText("viewer.log")
            If Log <> "" AndAlso Log.Contains(Bestand) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Log
    End Function

    ''' <summary>The text of the PDF that the job wrote in the program's folder and handed to the viewer.</summary>
    Private Shared Function Geopend(ByVal Naam As String) As String
        ' The file is expected in the program's folder under the given name, and the viewer must
        ' have received that full path.
        Dim Bestand As String = Path.GetFullPath(InitPedigree.Pat & Naam)
        Assert.Contains(Bestand, Bekeken(Bestand))
        Return PdfTekst(Bestand)
    End Function

    Private Shared Function Rijen(ByVal Tafel As DataTable) As IEnumerable(Of String)
        ' Each row's values are joined with "|" and every space is removed, so padded fields
        ' compare plainly; a null shows as an empty field, as in "00020|".
        Return From Rij As DataRow In Tafel.Rows Select String.Join("|", Rij.ItemArray).Replace(" ", "")
    End Function

    <Fact>
    Public Sub NewBreedingIsSavedWithItsDetailKeysAndTheChicksGoToDuivenAsCocksAndHens()
        Using Hoofdmenu = Stamboom()
            ' An existing number, which the new breeding will try to reuse.
            Sql("insert into kweek (nummer) values ('00020')")
            ' A placeholder left by an earlier Creatie that was never saved.
            Sql("insert into kweek (nummer) values ('Vrij')")
            Open(Of FrmKweek)(Hoofdmenu.KweekToolStripMenuItem,
                Sub(Kweek)
                    Kweek.btnNieuw.PerformClick()
                    ' An existing number: "Nummer staat reeds", and the field is emptied.
                    BijVenster("MessageBoxForm", Sub(Melding) Melding.AcceptButton.PerformClick())
                    Kweek.inpNummer.Tekst = "20"
                    Kweek.inpNaam.Focus()
                    Assert.Equal("", Kweek.inpNummer.Tekst)
                    Kweek.inpNummer.Focus()
                    ' The number "42" is padded to five digits when the field is left.
                    Kweek.inpNummer.Tekst = "42"
                    Kweek.inpVader.Focus()
                    ' The father's ring is typed without a dash; the saved breeding holds it as
                    ' 25-200001.
                    Kweek.inpVader.Tekst = "25200001"
                    Kweek.inpMoeder.Focus()
                    Assert.Equal("00042", Kweek.inpNummer.Tekst)
                    Assert.Equal("Vader Blauw", Kweek.lblVadernaam.Text)
                    Kweek.inpMoeder.Tekst = "25-200002"
                    ' Rows 0 and 2 are filled and row 1 is skipped; the date 010326 is saved as
                    ' 01-03-26 and the sex "v" becomes 2.
                    TypRij(Kweek, 0, "010326", "200326", "26500001", "v")
                    TypRij(Kweek, 2, "010326", "200326", "26500002", "M")
                    ' Saving writes the breeding, one detail row for each chick, and each chick
                    ' into duiven with both parents.
                    Kweek.btnOpslaan.PerformClick()
                End Sub)
            ' The unsaved placeholder "Vrij" remains among the breedings.
            Assert.Equal({"00020|", "Vrij|", "00042|25-200001"}, Rijen(Sql("select nummer,vader from kweek order by recordnummer")))
            ' The detail key is the breeding number plus the grid row in three digits, so the
            ' skipped row 1 leaves the keys 00042000 and 00042002.
            Assert.Equal({"00042000|01-03-26|26-500001|2", "00042002|01-03-26|26-500002|1"}, Rijen(Sql("select sleutel,gekoppeld,ringnummer,geslacht from kweekdetail order by sleutel")))
            Assert.Equal({"26-500001|2|25-200001|25-200002", "26-500002|1|25-200001|25-200002"}, Rijen(Sql("select ringnummer,geslacht,vader,moeder from duiven where ringnummer like '26-5%' order by ringnummer")))
        End Using
    End Sub

    <Fact>
    Public Sub LookUpNextPreviousModifyDeleteWithItsQuestionAndSavingWithoutNumber()
        Using Hoofdmenu = Stamboom()
            ' Three breedings, each with one chick of sex 2, which the grid shows as "V".
            For Each Nummer As String In {"00010", "00020", "00030"}
                Sql("insert into kweek (nummer,naam) values ('" & Nummer & "','Koppel " & Nummer & "')")
                Sql("insert into kweekdetail (sleutel,gekoppeld,ringnummer,geslacht) values ('" & Nummer & "000','01-03-26','26-6" & Nummer & "','2')")
            Next
            Dim Lijst As New List(Of String)
            Open(Of FrmKweek)(Hoofdmenu.KweekToolStripMenuItem,
                Sub(Kweek)
                    ' Picks row 1 of the look-up list, which is breeding 00020.
                    KiesInLijst(1)
                    Kweek.btnOpzoeken.PerformClick()
                    Assert.Equal("Koppel 00020", Kweek.inpNaam.Tekst)
                    Assert.Equal("V", Kweek.dg.Item(3, 0).Value)
                    Kweek.btnVolgende.PerformClick()
                    Assert.Equal("00030", Kweek.inpNummer.Tekst)
                    Kweek.btnVorige.PerformClick()
                    ' From 00030, two steps back give 00010.
                    Kweek.btnVorige.PerformClick()
                    Assert.Equal("26-600010", Kweek.dg.Item(2, 0).Value.ToString.Trim)
                    ' Modify: the loaded rows stay as they are when another row is typed.
                    Kweek.btnWijzigen.PerformClick()
                    Kweek.inpNaam.Tekst = "Gewijzigd"
                    TypRij(Kweek, 1, "020326")
                    Kweek.btnOpslaan.PerformClick()
                    ' The number look-up lists only the numbers above the one shown; row 0, 00020,
                    ' is then chosen.
                    KiesInLijst(0, Lijst)
                    Kweek.btnOpzoekNummer.PerformClick()
                    ' The delete question is answered with its accept button, so 00020 and its
                    ' chick are removed.
                    BijVenster("MessageBoxForm", Sub(Vraag) Vraag.AcceptButton.PerformClick())
                    Kweek.btnVerwijderen.PerformClick()
                    ' A new row saved without a number is dropped again.
                    Kweek.btnNieuw.PerformClick()
                    ' Saving a new breeding without a number must add no row, as the assertions
                    ' below show.
                    Kweek.btnOpslaan.PerformClick()
                End Sub)
            ' The number look-up lists the numbers above the one shown (00010).
            Assert.Equal({"00020", "00030"}, Lijst)
            ' Only 00010, with its changed name, and 00030 remain; the spaces are removed by
            ' Rijen.
            Assert.Equal({"00010|Gewijzigd", "00030|Koppel00030"}, Rijen(Sql("select nummer,naam from kweek order by nummer")))
            Assert.Equal({"00010000|01-03-26", "00010001|02-03-26", "00030000|01-03-26"}, Rijen(Sql("select sleutel,gekoppeld from kweekdetail order by sleutel")))
        End Using
    End Sub

    <Fact>
    Public Sub ParentLookUpsListCocksOrHensAboveTheRingAndTheNamePrintsThePedigree()
        Using Hoofdmenu = Stamboom()
            Dim Vaders As New List(Of String), Moeders As New List(Of String)
            Open(Of FrmKweek)(Hoofdmenu.KweekToolStripMenuItem,
                Sub(Kweek)
                    Kweek.btnNieuw.PerformClick()
                    ' With "25" as the start, the father look-up lists the cocks from 25 on:
                    ' 25-200001 and 26-100001.
                    Kweek.inpVader.Tekst = "25"
                    KiesInLijst(0, Vaders)
                    Kweek.btnOpzoekVader.PerformClick()
                    ' The mother field is empty, so all hens are listed; row 1 is 24-300004,
                    ' Grootmoeder.
                    KiesInLijst(1, Moeders)
                    Kweek.btnOpzoekMoeder.PerformClick()
                    Assert.Equal("Grootmoeder", Kweek.lblMoedernaam.Text)
                    ' Clicking the father's name prints his pedigree, which has to reach his
                    ' grandfather 23-400001.
                    Gebruik(Kweek.lblVadernaam)
                End Sub)
            Assert.Equal({"25-200001", "26-100001"}, Vaders)
            Assert.Equal({"20-999999", "24-300004", "25-200002"}, Moeders)
            Assert.Matches("(?s)Vader Blauw.*23-400001", Geopend("25-200001Ped.pdf"))
        End Using
    End Sub

    <Fact>
    Public Sub TheBreedingCardPreviewPrintsTheSexOfEachChick()
        Using Hoofdmenu = Stamboom()
            Sql("insert into kweek (nummer,naam) values ('00010','Koppel tien')")
            Sql("insert into kweekdetail (sleutel,gekoppeld,ringnummer,geslacht) values ('00010000','01-03-26','26-500001','2')")
            Sql("insert into kweekdetail (sleutel,gekoppeld,ringnummer,geslacht) values ('00010001','01-03-26','26-500002','1')")
            ' The PDF printer's output is matched by its write time; files from one second before
            ' this moment on are accepted.
            Dim Begin As Date = Now
            Open(Of FrmKweek)(Hoofdmenu.KweekToolStripMenuItem,
                Sub(Kweek)
                    Kweek.btnVolgende.PerformClick()
                    BijDialoog(Of PrintPreviewDialog)(
                        Sub(Voorbeeld)
                            ' The user's click on Print, the first button of the preview's tool bar.
                            Dim Balk As ToolBar = Voorbeeld.Controls.OfType(Of ToolBar).Single
                            ' A real click 10 pixels inside the first tool-bar button prints, and
                            ' then the preview is closed.
                            EchteKlik(Balk, Balk.Buttons(0).Rectangle.Location + New Size(10, 10), AddressOf Voorbeeld.Close)
                        End Sub)
                    Kweek.btnAfdruk.PerformClick()
                End Sub)
            ' CUPS-PDF writes the printed page into ~/PDF.
            Dim Tekst As String = ""
            ' Polls for up to 150 × 200 ms = 30 s, until a new PDF holds the breeding's name.
            For Poging As Integer = 1 To 150
                For Each Pdf As FileInfo In New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")).GetFiles("*.pdf")
                    If Pdf.LastWriteTime >= Begin.AddSeconds(-1) Then Tekst = PdfTekst(Pdf.FullName)
                Next
                If Tekst.Contains("Koppel tien") Then Exit For
                Threading.Thread.Sleep(200)
            Next
            ' Sex 2 is printed as Duivin and sex 1 as Duiver, one chick on each line.
            Assert.Matches("26-500001 Duivin\s+01-03-26 26-500002 Duiver", Tekst)
        End Using
    End Sub

    <Fact>
    Public Sub PreviousOnAFreshFormLeavesItEmptyAndNextStillFindsTheFirst()
        Using Hoofdmenu = NieuweDataMap()
            Sql("insert into kweek (nummer) values ('00010')")
            Dim Getoond As String = ""
            Open(Of FrmKweek)(Hoofdmenu.KweekToolStripMenuItem,
                Sub(Kweek)
                    ' With nothing shown yet, Vorige must leave the number empty; Volgende must
                    ' then still reach 00010.
                    Kweek.btnVorige.PerformClick()
                    Getoond = Kweek.inpNummer.Tekst & "|"
                    Kweek.btnVolgende.PerformClick()
                    Getoond &= Kweek.inpNummer.Tekst
                End Sub)
            Assert.Equal("|00010", Getoond)
        End Using
    End Sub

    <Fact>
    Public Sub PedigreeFromTheMenuDrawsFourGenerationsThePhotoAndTheDemoMark()
        Using Hoofdmenu = Stamboom()
            ' The ring is typed without a dash, and choice 1 gives the file 26-100001Ped.pdf.
            Pedigreemenu(Hoofdmenu, "26100001", 1)
            Dim Tekst As String = Geopend("26-100001Ped.pdf")
            ' Each value must appear in the chart, from the bird up to its great-grandfather
            ' 22-500001, with the country before the ring.
            For Each Deel As String In {"NL\26-100001", "Kampioen", "Vader Blauw", "Moeder Rosse", "Grootvader", "24-300002", "Overgrootvader", "22-500001"}
                Assert.Contains(Deel, Tekst)
            Next
            ' Line feeds and spaces are removed before the search, so the demo mark is found even
            ' when it is drawn in pieces.
            Assert.Contains("Demoversie", Tekst.Replace(vbLf, "").Replace(" ", ""))
            ' The raw PDF must embed the 40 × 60 photo.
            Assert.Contains("/Width 40/Height 60", File.ReadAllText(InitPedigree.Pat & "26-100001Ped.pdf"))
        End Using
    End Sub

    <Fact>
    Public Sub PalmaresBothRecordCardAndXmlHoldTheBirdsOwnRacesAndItsAncestorsFoundInDuiven()
        Using Hoofdmenu = Stamboom()
            ' Choice 2 prints the palmares. The last figure on each line is place × 100 / entries,
            ' with four decimals: 12 × 100 / 400 = 3,0000 and 3 × 100 / 800 = 0,3750.
            Call New FrmAfdrukPediPal().Start("26-100001", 2)
            Dim Tekst As String = Geopend("26-100001Pal.pdf")
            Assert.Matches("Bourges 01-06-25 Nationaal 400 12 3,0000\s+Noyon 15-05-25 Provinciaal 800 3 0,3750\s+Noyon 15-05-25 Provinciaal 300 1 0,3333", Tekst)
            ' Arras belongs to the father's race, so it must not appear on his son's palmares.
            Assert.DoesNotContain("Arras", Tekst)
            ' Choice 3 gives the pedigree followed by the palmares, and choice 4 gives the record
            ' card with the bird's info.
            Call New FrmAfdrukPediPal().Start("26-100001", 3)
            Assert.Matches("(?s)Grootvader.*Palmares NL 26-100001 Kampioen.*Noyon", Geopend("26-100001PedPal.pdf"))
            Call New FrmAfdrukPediPal().Start("26-100001", 4)
            Assert.Matches("(?s)Info Kampioen.*Bourges 01-06-25", Geopend("26-100001Fiche.pdf"))
            ' The save-dialog handler has to be in place before choice 5 writes the XML.
            BijOpslaan()
            Call New FrmAfdrukPediPal().Start("26-100001", 5)
            Dim Xml As New DataSet
            Xml.ReadXml(Directory.GetFiles(".", "Pedigree_26-100001*.XML").Single)
            ' Only ancestors that exist in duiven are written, so 24-300002, 24-300003 and
            ' 22-500001 are missing, as is the unrelated hen.
            Assert.Equal({"23-400001", "24-300001", "24-300004", "25-200001", "25-200002", "26-100001"}, From Duif As DataRow In Xml.Tables("Duif").Rows Select Ring = CStr(Duif("Ringnummer")) Order By Ring)
            ' A bird without palmares: "Geen palmares van deze duif" and no file.
            Dim Gemeld As Boolean = False
            BijVenster("MessageBoxForm",
                Sub(Melding)
                    Gemeld = True
                    Melding.AcceptButton.PerformClick()
                End Sub)
            ' The mother has no races, so a message box is expected and no palmares file.
            Call New FrmAfdrukPediPal().Start("25-200002", 2)
            Assert.True(Gemeld)
            Assert.DoesNotContain("25-200002Pal.pdf", Bekeken())
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownRingEndsNoChoiceOfThePedigreeMenu()
        Using Hoofdmenu = Stamboom(), Fouten As New Meldingen
            ' Runs choices 1 to 4 for a ring that is not in duiven.
            For Keuze As Short = 1 To 4
                Call New FrmAfdrukPediPal().Start("99-999999", Keuze)
            Next
            ' Empty charts for the pedigrees, "Geen palmares" twice, and no record card.
            Assert.Matches("(?s)99-999999Ped.pdf.*99-999999PedPal.pdf", Bekeken("99-999999PedPal.pdf"))
            ' Bekeken() returns the log as soon as it has text, so this checks the files handed
            ' over so far.
            Assert.DoesNotContain("99-999999Fiche.pdf", Bekeken())
            ' Meldingen must have caught exactly two boxes.
            Assert.Equal(2, Fouten.Teksten.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CreatieEmptiesThePreviousParentsNames()
        Using Hoofdmenu = Stamboom()
            ' A breeding with both parents set, so that their names show once it is loaded.
            Sql("insert into kweek (nummer,vader,moeder) values ('00010','25-200001','25-200002')")
            Dim Namen As String = ""
            Open(Of FrmKweek)(Hoofdmenu.KweekToolStripMenuItem,
                Sub(Kweek)
                    Kweek.btnVolgende.PerformClick()
                    Namen = Kweek.lblVadernaam.Text & "|"
                    Kweek.btnNieuw.PerformClick()
                    ' After Creatie both name labels must be empty, so nothing follows the "|".
                    Namen &= Kweek.lblVadernaam.Text & Kweek.lblMoedernaam.Text
                End Sub)
            Assert.Equal("Vader Blauw|", Namen)
        End Using
    End Sub

    <Fact>
    Public Sub TheTextCardKeepsEachLineInItsPlace()
        Dim Tekst As String = Space(40) & "Tweede lijn"
        BijDialoog(Of FrmKaart)(Sub(Kaart) Kaart.btnOK.PerformClick())
        ' start must return the text with its 40 leading spaces still in place after OK.
        Assert.Equal(Tekst, New FrmKaart().start(Tekst, True))
    End Sub

    <Fact>
    Public Sub PedigreeMenusXmlIsNamedAfterTheRingWithoutSpaces()
        Using Hoofdmenu = Stamboom()
            ' The save handler is registered first; choice 5 writes the XML named after the ring
            ' with its dash.
            BijOpslaan()
            Pedigreemenu(Hoofdmenu, "26100001", 5)
            Assert.Contains("<Ringnummer>26-100001</Ringnummer>", File.ReadAllText("Pedigree_26-100001.XML"))
        End Using
    End Sub

    <Fact>
    Public Sub PrizesPerPigeonListTheRingsAndPrintTheChosenOnesRacesByDateAndSite()
        Using Hoofdmenu = Stamboom()
            Dim Keuzes As New List(Of String)
            Open(Of FrmLijstPrijzenPerDuif)(Hoofdmenu.PrijzenPerDuifToolStripMenuItem,
                Sub(Prijzen)
                    For Each Keuze As String In Prijzen.cbbRingnummers.Items
                        Keuzes.Add(Keuze.Replace(" ", ""))
                    Next
                    ' Fires the selection event as a user's choice would, for the ring that the
                    ' assertions below expect first.
                    Gebruik(Prijzen.cbbRingnummers, "OnSelectionChangeCommitted")
                End Sub)
            ' The combo lists country, ring and name for each bird with races, with spaces removed
            ' here.
            Assert.Equal({"NL-26-100001Kampioen", "BE-25-200001VaderBlauw"}, Keuzes)
            ' The prize list is expected as the last file the viewer received.
            Dim Bestand As String = Bekeken().Trim.Split(CChar(vbLf)).Last
            Assert.Contains("Prijzen__NL-26-100001", Bestand)
            ' The races are grouped by date and site, the newer date first, and the two Noyon
            ' races share one heading.
            Assert.Matches("01-06-25 Bourges\n.* 400 .* 1\n15-05-25 Noyon\n.* 800 .* 2\n.* 300 .* 3\n", PdfTekst(Bestand))
        End Using
    End Sub

End Class
