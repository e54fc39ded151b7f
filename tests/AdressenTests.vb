Imports System.IO
Imports System.Reflection
Imports Pedigree
Imports Pedigree.Init

''' <summary>Addresses, release sites, speeds, the distance list, labels and the list form.</summary>
Public Class AdressenTests
    Implements IDisposable

    Private ReadOnly Hoofdmenu As FrmHoofdmenu = NieuweDataMap()
    Private ReadOnly Viewer As String = Path.GetTempFileName()
    Private ReadOnly Gelezen As New List(Of String)
    Private Shared Kolommen As Integer
    Private Vraag As String

    Public Sub New()
        Environment.SetEnvironmentVariable("VIEWER_LOG", Viewer)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Hoofdmenu.Dispose()
    End Sub

    ''' <summary>Picks row Rij in the next FrmOpzoeken with a click; Kolommen counts the columns it shows.</summary>
    Private Shared Sub Kies(ByVal Rij As Integer)
        BijDialoog(Of FrmOpzoeken)(Sub(Z)
                                       Kolommen = Z.dg.Columns.Cast(Of DataGridViewColumn).Count(Function(k) k.Visible)
                                       Z.dg.CurrentCell = Z.dg(0, Rij)
                                       GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Z.dg, {EventArgs.Empty})
                                   End Sub)
    End Sub

    ''' <summary>Answers the next question box with the button Knop and keeps its text in Vraag.</summary>
    Private Sub Beantwoord(ByVal Knop As String)
        BijVenster("MessageBoxForm", Sub(Venster)
                                         Vraag = CStr(Venster.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Venster))
                                         Venster.Controls.OfType(Of Button).First(Function(b) b.Text = Knop).PerformClick()
                                     End Sub)
    End Sub

    Private Shared Function Namen(ByVal Sql As String) As String
        Return String.Join(",", RunQuery("pedigree.mdb", Sql).Rows.Cast(Of DataRow).Select(Function(r) Trim(CStr(r(0)))))
    End Function

    ''' <summary>The PDF's text laid out, or with Soort "-bbox" its page sizes and words.</summary>
    Private Shared Function PdfTekst(ByVal Pdf As String, Optional ByVal Soort As String = "-layout") As String
        Dim Uitvoer As String = Path.GetFullPath(Path.GetFileName(Pdf) & ".txt")
        Shell("pdftotext " & Soort & " """ & Pdf & """ """ & Uitvoer & """", AppWinStyle.Hide, True)
        Return If(File.Exists(Uitvoer), File.ReadAllText(Uitvoer), "")
    End Function

    Private Shared ReadOnly PdfMap As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    ''' <summary>The text of the job that CUPS-PDF writes (a little later) into ~/PDF, once it holds Verwacht.</summary>
    Private Shared Function Afgedrukt(ByVal Verwacht As String) As String
        Dim Tekst As String = ""
        For Poging As Integer = 1 To 60
            For Each Pdf As String In If(Directory.Exists(PdfMap), Directory.GetFiles(PdfMap, "*.pdf"), {})
                Tekst = PdfTekst(Pdf)
            Next
            If Tekst.Contains(Verwacht) Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Return Tekst
    End Function

    Private Function Geopend(ByVal Pdf As String) As Boolean
        For Poging As Integer = 1 To 50
            If File.ReadAllText(Viewer).Contains(Path.GetFullPath(Pdf)) Then Return True
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function

    ''' <summary>Peeters Jan in Gent, release sites (two with coordinates, one without), ~/PDF emptied.</summary>
    Private Shared Sub AdresEnLosplaatsen()
        RunQuery("pedigree.mdb", "insert into adres (naam,adres,postcode,gemeente,wgs1,wgs2) values ('Peeters Jan','Kerkstraat 1','9000','Gent','510300','034300')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2,basis) values ('Noyon','493500','025900','150000')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2,basis) values ('Orleans','475400','015400','')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2,basis) values ('Zonder','','','')")
        If Directory.Exists(PdfMap) Then Array.ForEach(Directory.GetFiles(PdfMap), AddressOf File.Delete)
    End Sub

    <Fact>
    Public Sub AdressenCreatesLooksUpBrowsesChecksModifiesAndDeletes()
        Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
            Sub(F)
                For Each Naam As String In {"Peeters Jan", "Aerts An", ""}
                    F.btnNieuw.PerformClick()
                    Gelezen.Add(F.inpNummer.Tekst & F.btnEinde.Enabled.ToString)
                    F.inpNaam.Tekst = Naam
                    F.btnOpslaan.PerformClick()
                Next
                Kies(1)
                F.btnOpzoeken.PerformClick()
                Gelezen.Add(F.inpNummer.Tekst & " " & F.inpNaam.Tekst)
                F.btnVorige.PerformClick()
                Gelezen.Add(F.inpNaam.Tekst)
                F.btnVolgende.PerformClick()
                Gelezen.Add(F.inpNaam.Tekst)
                Kies(1)
                F.btnOpzoekNummer.PerformClick()
                F.btnWijzigen.PerformClick()
                F.inpAdres.Tekst = "Kerkstraat 1"
                For Each Invoer As String In {"0 90a0", "0 9000", "1 5-1", "1 510300", "2 12345", "2 123456789"}
                    Dim Veld As NorteBex.InputDT = {F.inpPostcode, F.inpWgs1, F.inpNationaalnummer}(CInt(Left(Invoer, 1)))
                    Veld.txt.Focus()
                    Veld.Tekst = Mid(Invoer, 3)
                    F.inpInfo.txt.Focus()
                    If Veld.txt.Focused Then Gelezen.Add(Veld.Tekst)
                Next
                F.btnOpslaan.PerformClick()
                Gelezen.Add(Namen("select naam from adres where adres='Kerkstraat 1' and nationaalnummer='123456789'"))
                Beantwoord("No")
                F.btnVerwijderen.PerformClick()
                Gelezen.Add(Namen("select naam from adres order by naam"))
                Beantwoord("Yes")
                F.btnVerwijderen.PerformClick()
                Gelezen.Add(Vraag & "|" & F.inpNaam.Tekst)
            End Sub)

        ' Einde stays locked until a new entry is saved; saved without a name, the third is deleted. A
        ' wrong value keeps the focus: postcode digits only, wgs1 a number, the national number 9 digits.
        Assert.Equal({"1False", "2False", "3False", "1 Peeters Jan", "Aerts An", "Peeters Jan", "90a0", "5-1", "12345", "Aerts An", "Aerts An,Peeters Jan", "Verwijderen  : Aerts An|"}, Gelezen)
        Assert.Equal("Peeters Jan", Namen("select naam from adres"))
    End Sub

    ''' <summary>A right-click on the header of column Kolom.</summary>
    Private Shared Sub Rechtsklik(ByVal Grid As DataGridView, ByVal Kolom As Integer)
        Dim Muis As New DataGridViewCellMouseEventArgs(Kolom, -1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {Muis})
    End Sub

    Private ReadOnly Lijsten As New List(Of String)

    Private Function Rijen(ByVal L As FrmLijsten) As String
        Return String.Join(",", L.dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.HeaderCell.Value & " " & r.Cells(1).Value))
    End Function

    ''' <summary>Unticks wgs1, prints all rows and then the selected one, filters on the name, ends.</summary>
    Private Sub Lijst(ByVal L As FrmLijsten)
        Try
            Gelezen.Add(Rijen(L))
            L.chkList.SetItemChecked(3, False)
            Gelezen.Add(L.dg.Columns("wgs1").Visible.ToString)
            L.btnAfdruk.PerformClick()
            Lijsten.Add(PdfTekst("lijst.pdf") & PdfTekst("lijst.pdf", "-bbox"))
            L.chkSelectie.Checked = True
            L.chkLandschap.Checked = True
            L.dg.ClearSelection()
            L.dg.Rows(1).Selected = True
            L.btnAfdruk.PerformClick()
            Lijsten.Add(PdfTekst("lijst.pdf") & PdfTekst("lijst.pdf", "-bbox"))
            Rechtsklik(L.dg, 1)
            L.inpFilterBegin.Tekst = "o"
            L.btnFilterOK.PerformClick()
            Gelezen.Add(Rijen(L))
            Rechtsklik(L.dg, 1)
            Gelezen.Add(L.grpFilter.Visible.ToString)
            L.btnFilterOK.PerformClick()
            Gelezen.Add(L.grpFilter.Visible & " " & Rijen(L))
        Finally
            L.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LosplaatsenCreatesLooksUpBrowsesModifiesListsAndDeletes()
        Open(Of FrmLosplaatsen)(Hoofdmenu.LosplaatsenToolStripMenuItem,
            Sub(F)
                Gelezen.Add((F.panIngave.Bottom <= F.ClientSize.Height).ToString)
                For Each Naam As String In {"Orleans", "Noyon", ""}
                    F.btnNieuw.PerformClick()
                    Gelezen.Add(F.inpNummer.Tekst & F.btnLijst.Enabled.ToString)
                    F.inpNaam.Tekst = Naam
                    F.btnOpslaan.PerformClick()
                Next
                Kies(0)
                F.btnOpzoeken.PerformClick()
                Gelezen.Add(F.inpNummer.Tekst & " " & F.inpNaam.Tekst)
                F.btnVolgende.PerformClick()
                Gelezen.Add(F.inpNaam.Tekst)
                F.btnVorige.PerformClick()
                F.btnWijzigen.PerformClick()
                F.inpBasis.Tekst = "2500"
                F.btnOpslaan.PerformClick()
                Gelezen.Add(Namen("select naam,basis from losplaats where basis='2500'"))
                BijDialoog(Of FrmLijsten)(AddressOf Lijst)
                F.btnLijst.PerformClick()
                Beantwoord("No")
                F.btnVerwijderen.PerformClick()
                Gelezen.Add(Namen("select naam from losplaats order by naam"))
                Beantwoord("Yes")
                F.btnVerwijderen.PerformClick()
                Gelezen.Add(Vraag & "|" & F.inpNaam.Tekst)
            End Sub)

        ' The whole form shows (Mono first cut off its bottom row). The list numbers its rows, hides
        ' the unticked wgs1, keeps the names that start with a lone begin value in any case, and hides
        ' the filter box when both values are empty.
        Assert.Equal({"True", "1False", "2False", "3False", "2 Noyon", "Orleans", "Noyon", "1 Orleans,2 Noyon", "False", "1 Orleans", "True", "False 1 Orleans", "Noyon,Orleans", "Verwijderen : Noyon|"}, Gelezen)
        Assert.Equal("Orleans", Namen("select naam from losplaats"))
        Assert.Matches("N recordnummer +naam +wgs2 +basis(.|\n)*2 2 +Noyon +2500", Lijsten(0))
        Assert.Contains("<page width=""612.000000"" height=""792.000000"">", Lijsten(0))
        ' Only the selected row, in landscape.
        Assert.Matches("2 2 +Noyon", Lijsten(1))
        Assert.DoesNotContain("Orleans", Lijsten(1))
        Assert.Contains("<page width=""792.000000"" height=""612.000000"">", Lijsten(1))
        Assert.True(Geopend("lijst.pdf"))
    End Sub

    <Fact>
    Public Sub AdresPrintsASheetOfLabelsAndItsDistanceList()
        AdresEnLosplaatsen()
        For Nummer As Integer = 1 To 60
            RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2,basis) values ('Aalst " & Nummer.ToString("00") & "','50','3','')")
        Next
        Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
            Sub(F)
                Kies(0)
                F.btnOpzoeken.PerformClick()
                BijDialoog(Of PrintPreviewDialog)(Sub(Voorbeeld)
                                                      Voorbeeld.Document.PrintController = New Printing.StandardPrintController
                                                      Voorbeeld.Document.Print()
                                                      Voorbeeld.Close()
                                                  End Sub)
                F.btnEtiketten.PerformClick()
                F.btnAfstanden.PerformClick()
            End Sub)

        ' The preview's one sheet holds 24 labels (Paramet(5) is 2) of the address.
        Dim Bladen() As String = Afgedrukt("Kerkstraat").Split(ChrW(12))
        Assert.Equal(2, Bladen.Length)
        Assert.Equal(24, Bladen(0).Split({"9000 Gent"}, StringSplitOptions.None).Length - 1)

        ' 62 sites with both coordinates: 61 lines below the first page's header, one on the second.
        Assert.True(Geopend("afstandskaart.pdf"))
        Bladen = PdfTekst("afstandskaart.pdf").Split(ChrW(12))
        Assert.Equal(3, Bladen.Length)
        Assert.Matches("\* Noyon +\* 493500 +\* 025900 +\* +150000 \* +171299 \*", Bladen(0))
        Assert.Equal(61, Bladen(0).Split(vbLf).Count(Function(r) r.StartsWith("* ") And Not r.Contains("Losplaats")))
        Assert.Matches("Peeters Jan(.|\n)*\* Orleans .*\* +374231 \*", Bladen(1))
        Assert.DoesNotContain("Zonder", Bladen(0) & Bladen(1))
    End Sub

    <Fact>
    Public Sub DistanceListOfSixtyOrSixtyOneSitesIsOnePage()
        AdresEnLosplaatsen()
        Dim Bladen As New List(Of Integer)
        Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
            Sub(F)
                Kies(0)
                F.btnOpzoeken.PerformClick()
                ' With Noyon and Orleans: 60 sites, then 61.
                For Nummer As Integer = 1 To 59
                    RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2,basis) values ('Aalst " & Nummer.ToString("00") & "','50','3','')")
                    If Nummer < 58 Then Continue For
                    F.btnAfstanden.PerformClick()
                    Bladen.Add(PdfTekst("afstandskaart.pdf").Split(ChrW(12)).Length - 1)
                Next
            End Sub)
        Assert.Equal({1, 1}, Bladen)
    End Sub

    ''' <summary>Opens Lijsten > Duiven, prints the list and closes it.</summary>
    Private Sub DrukDuivenlijst()
        BijDialoog(Of FrmLijsten)(Sub(L)
                                      L.btnAfdruk.PerformClick()
                                      L.Close()
                                  End Sub)
        Hoofdmenu.DuivenToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub AListOfNinetyOneRowsAndItsClosingRuleIsOnePage()
        For Nummer As Integer = 1 To 91
            RunQuery("pedigree.mdb", "insert into duiven (ringnummer) values ('BE-" & (1000000 + Nummer) & "')")
        Next
        DrukDuivenlijst()
        Assert.Equal(1, PdfTekst("lijst.pdf").Split(ChrW(12)).Length - 1)
    End Sub

    <Fact>
    Public Sub APdfThatCannotBeWrittenIsReportedAndNotOpened()
        AdresEnLosplaatsen()
        RunQuery("pedigree.mdb", "insert into duiven (ringnummer) values ('BE-1000001')")
        For Each Pdf As String In {"afstandskaart.pdf", "lijst.pdf", Pedigree.InitPedigree.Pat & "88-888888Ped.pdf"}
            Directory.CreateDirectory(Pdf)
        Next
        Using Fouten As New Meldingen
            Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
                Sub(F)
                    Kies(0)
                    F.btnOpzoeken.PerformClick()
                    F.btnAfstanden.PerformClick()
                End Sub)
            DrukDuivenlijst()
            Call New FrmAfdrukPediPal().Start("88-888888", 1)
            Directory.Delete(Pedigree.InitPedigree.Pat & "88-888888Ped.pdf")
            Assert.Equal(3, Fouten.Teksten.Count)
        End Using
        Assert.DoesNotContain(".pdf", File.ReadAllText(Viewer))
    End Sub

    <Fact>
    Public Sub ANewEntryTakesItsOwnRowWhenAnOldPlaceholderIsLeft()
        RunQuery("pedigree.mdb", "insert into adres (naam) values ('Vrij')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam) values ('Vrij')")
        Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
            Sub(F)
                F.btnNieuw.PerformClick()
                F.inpNaam.Tekst = "Aerts An"
                F.btnOpslaan.PerformClick()
            End Sub)
        Open(Of FrmLosplaatsen)(Hoofdmenu.LosplaatsenToolStripMenuItem,
            Sub(F)
                F.btnNieuw.PerformClick()
                F.inpNaam.Tekst = "Noyon"
                F.btnOpslaan.PerformClick()
            End Sub)
        Assert.Equal("Vrij,Aerts An", Namen("select naam from adres order by recordnummer"))
        Assert.Equal("Vrij,Noyon", Namen("select naam from losplaats order by recordnummer"))
    End Sub

    ''' <summary>Chooses Noyon in FrmSnelheid, types the times, prints the speeds and ends.</summary>
    Private Sub Snelheden(ByVal S As FrmSnelheid)
        Kies(0)
        S.btnLosplaats.PerformClick()
        Gelezen.Add(S.btnLosplaats.Text & " " & S.inpAfstand.Tekst & " " & Kolommen & (S.btnEinde.Bottom <= S.ClientSize.Height))
        S.inpAfstand.Tekst = "120000"
        S.inpLostijd.Tekst = "08.00"
        For Rij As Integer = 0 To 2
            S.Dg.CurrentCell = S.Dg(0, Rij)
            S.Dg.BeginEdit(True)
            S.Dg.EditingControl.Text = {"10.00", "07.50", ""}(Rij)
        Next
        Gelezen.Add(S.Dg(1, 0).Value & "|" & S.Dg(1, 1).Value)
        S.btnAfdruk.PerformClick()
        S.btnEinde.PerformClick()
    End Sub

    <Fact>
    Public Sub SnelheidGivesTheSpeedsFromTheChosenSiteAndPrintsThem()
        AdresEnLosplaatsen()
        Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
            Sub(F)
                Kies(0)
                F.btnOpzoeken.PerformClick()
                BijDialoog(Of FrmSnelheid)(AddressOf Snelheden)
                F.btnSnelheid.PerformClick()
                BijDialoog(Of FrmSnelheid)(Sub(S)
                                               Gelezen.Add(S.Text)
                                               S.Close()
                                           End Sub)
                F.btnTabel.PerformClick()
                BijDialoog(Of FrmLijsten)(Sub(L)
                                              Gelezen.Add(L.dg.RowCount & " " & L.dg.Columns(1).Name)
                                              L.Close()
                                          End Sub)
                F.btnAdreslijst.PerformClick()
            End Sub)

        ' Noyon's distance; its lookup shows number and name; 120 km in two hours is 1000 m a minute;
        ' an arrival before the release gives 3000. Tabel opens the same form; the address list.
        Assert.Equal({"Noyon 171299 2True", "   1000.0000|     3000.00", "Snelheden uitrekenen", "1 naam"}, Gelezen)
        Dim Tekst As String = Afgedrukt("1000.0000")
        Assert.Matches("Peeters Jan(.|\n)*Noyon +Afstand : 120000 +Lostijd : 08.00(.|\n)*10.00 +1000.0000", Tekst)
        ' In points on A4: "Peeters" in 12 pt Courier is 50.4 wide; the rule of 91 at 10 pt, 546 from column 2 (5).
        Dim Woorden As String = PdfTekst(Directory.GetFiles(PdfMap, "*.pdf").Single, "-bbox")
        Assert.Matches("xMin=""5\.\d+"" yMin=""[\d.]+"" xMax=""5\d\.\d+"" yMax=""[\d.]+"">Peeters<", Woorden)
        Assert.Matches("xMin=""5\.\d+"" yMin=""[\d.]+"" xMax=""55[01]\.\d+"" yMax=""[\d.]+"">-{91}<", Woorden)
    End Sub

    <Fact>
    Public Sub SnelheidEndsOnTheFirstClickWhileItsGridIsEditing()
        AdresEnLosplaatsen()
        Dim BlijftOpen As Boolean
        BijDialoog(Of FrmSnelheid)(
            Sub(S)
                S.Dg.Focus()
                S.Dg.CurrentCell = S.Dg(0, 0)
                S.Dg.EditingControl.Text = "10.00"
                EchteKlik(S.btnEinde, New Point(10, 10), Sub()
                                                             BlijftOpen = True
                                                             S.Close()
                                                         End Sub)
            End Sub)
        Open(Of FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem,
            Sub(F)
                Kies(0)
                F.btnOpzoeken.PerformClick()
                F.btnSnelheid.PerformClick()
            End Sub)
        Assert.False(BlijftOpen)
    End Sub

    <Fact>
    Public Sub DistanceAndSpeedFollowTheirFormulasAndTextsCompareWithoutCaseOrTrailingSpaces()
        ' Along one meridian from 50 to 51 degrees north: U = atan(B0 tan 50) = 0.871010 rad,
        ' V = atan(B0 tan 51) = 0.888475 rad, Care = sqrt(1 + 0.0067395 cos^2 50.5) = 1.0013625,
        ' d = 6378137 / Care * (V - U) = 111238.7 m. A zero coordinate gives no distance.
        Assert.Equal(111239.0, UitmaakBerekeningen.BerekenAfstand("500000", "040000", "510000", "040000"))
        Assert.Equal(0.0, UitmaakBerekeningen.BerekenAfstand("500000", "0", "510000", "040000"))

        ' 100000 m from 08.00 to 09.40 is 100 minutes: 1000 m a minute. Arriving before the release
        ' gives the invalid 3000.
        Dim Slp(11), Ops(11), Tus(11), Dag, Snel As Double
        Assert.Equal("   1000.0000", UitmaakBerekeningen.BerekenSnelheid("08.00", 100000, 0, "09.40", 1, Slp, Ops, Tus, Dag, Snel))
        Assert.Equal(1000.0, Snel)
        Assert.Equal("     3000.00", UitmaakBerekeningen.BerekenSnelheid("08.00", 100000, 0, "07.50", 1, Slp, Ops, Tus, Dag, Snel))
        ' Below 800 m a minute the time comes back, and Snel holds it as -(HHMMSS.T): 09.00000.
        Assert.Equal("   09.0000,0", UitmaakBerekeningen.BerekenSnelheid("08.00", 10000, 10000, "09.00", 1, Slp, Ops, Tus, Dag, Snel))
        Assert.Equal(-90000.0, Snel)
        ' A rubber ring of one to four characters fills the previous four; other entries are refused.
        Assert.Equal({"0009", "", ""}, {UitmaakBerekeningen.VulGummiRing("9"), UitmaakBerekeningen.VulGummiRing(""), UitmaakBerekeningen.VulGummiRing("12345")})

        ' A new entry's placeholder is found whatever its case and trailing spaces.
        RunQuery("pedigree.mdb", "insert into losplaats (naam) values ('VRIJ  ')")
        Assert.Equal("VRIJ", Namen("select naam from losplaats where naam = 'Vrij'"))
    End Sub

End Class
