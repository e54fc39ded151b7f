Imports System.IO

''' <summary>The start and the main window.</summary>
Public Class HoofdmenuTests

    <Fact>
    Public Sub StartCreatesTheDataFileReadsTheParametersAndCreatesThePrinter()
        Using Hoofdmenu As Pedigree.FrmHoofdmenu = NieuweDataMap()
            Assert.True(File.Exists("pedigree.mdb"))
            ' The parameter number is compared as the text '1', and exactly one such row must
            ' exist.
            Dim Rij As DataTable = Pedigree.Init.RunQuery("pedigree.mdb", "select * from parameter where nummer='1'")
            Assert.Equal(1, Rij.Rows.Count)
            Assert.True(Pedigree.InitPedigree.DemoVersie)
            Assert.NotNull(Pedigree.Init.Printer)
            Assert.Contains(Pedigree.InitPedigree.Versie, Hoofdmenu.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    ''' <summary>Clicks the item, reads the first T that it shows with Lees and closes it.</summary>
    Private Function Geopend(Of T As Form)(ByVal Item As ToolStripMenuItem, ByVal Lees As Func(Of T, String)) As String
        ' Stays Nothing when the form never opens or refuses to close, which makes the callers'
        ' NotNull and Contains checks fail.
        Dim Gelezen As String = Nothing
        ' The handler is registered before the click, because PerformClick only returns once the
        ' form's modal loop has ended.
        BijDialoog(Of T)(Sub(Venster)
                             Gelezen = Lees(Venster)
                             Venster.Close()
                             ' A form that refuses to close is hidden, which ends its modal loop.
                             If Venster.Visible Then Gelezen = Nothing : Venster.Hide()
                         End Sub)
        Item.PerformClick()
        Return Gelezen
    End Function

    Private Shared Function Tafel(ByVal Lijst As Pedigree.FrmLijsten) As String
        ' Reads the column names of the table bound to the grid, so the two list menus can be told
        ' apart by a column each one has.
        Return String.Join(",", DirectCast(Lijst.dg.DataSource, DataTable).Columns.Cast(Of DataColumn).Select(Function(k) k.ColumnName))
    End Function

    <Fact>
    Public Sub EachEnabledMenuItemOpensItsScreen()
        Using Fouten As New Meldingen, Hoofdmenu As Pedigree.FrmHoofdmenu = NieuweDataMap()
            Assert.NotNull(Geopend(Of Pedigree.FrmAdressen)(Hoofdmenu.AdressenToolStripMenuItem, Function(f) f.Text))
            Assert.NotNull(Geopend(Of Pedigree.FrmLosplaatsen)(Hoofdmenu.LosplaatsenToolStripMenuItem, Function(f) f.Text))
            Assert.NotNull(Geopend(Of Pedigree.FrmKweek)(Hoofdmenu.KweekToolStripMenuItem, Function(f) f.Text))
            ' Duiven and Wedstrijden open the same list form; only the columns show which table
            ' was loaded.
            Assert.Contains("ringnummer", Geopend(Of Pedigree.FrmLijsten)(Hoofdmenu.DuivenToolStripMenuItem, AddressOf Tafel))
            Assert.Contains("losplaats", Geopend(Of Pedigree.FrmLijsten)(Hoofdmenu.WedstrijdenLijstToolStripMenuItem, AddressOf Tafel))
            Assert.NotNull(Geopend(Of Pedigree.FrmLijstPrijzenPerDuif)(Hoofdmenu.PrijzenPerDuifToolStripMenuItem, Function(f) f.Text))
            ' The whole window shows (Mono first cut off Einde).
            Assert.Equal("Parameters True", Geopend(Of Pedigree.FrmParamet)(Hoofdmenu.ParametersToolStripMenuItem, Function(f) f.Text & " " & (f.btnEinde.Bottom <= f.ClientSize.Height)))
            Assert.StartsWith("Exporteren", Geopend(Of Pedigree.FrmExportImportDuiven)(Hoofdmenu.ToolStripMenuItemExportDuiven, Function(f) f.Text))
            Assert.StartsWith("Importeren", Geopend(Of Pedigree.FrmExportImportDuiven)(Hoofdmenu.ToolStripMenuItemImportDuiven, Function(f) f.Text))
            ' No message box may have shown up to this point; Info is then the only one expected.
            Assert.Empty(Fouten.Teksten)
            Hoofdmenu.InfoToolStripMenuItem.PerformClick()
            ' Meldingen stores a box as "caption: text", so the Info box has to hold the logo and
            ' the version on two lines.
            Assert.Equal("Info: " & Pedigree.InitPedigree.Logo & vbCrLf & Pedigree.InitPedigree.Versie, Fouten.Teksten.Single)
            Assert.False(Hoofdmenu.HoklijstToolStripMenuItem.Enabled)
            ' Einde must hide the main window.
            Hoofdmenu.EindeToolStripMenuItem.PerformClick()
            Assert.False(Hoofdmenu.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ParametersOnANewUserProfileKeepTheHensBoxColour()
        ' The settings object is shared, so after a Reload it reflects whatever the Parameters
        ' screen has saved.
        Dim Instellingen As Pedigree.My.MySettings = Pedigree.My.MySettings.Default
        Using Hoofdmenu As Pedigree.FrmHoofdmenu = NieuweDataMap()
            ' Pointing XDG_DATA_HOME at an unused folder makes the settings load as on a new user
            ' profile.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.GetFullPath("profiel"))
            Instellingen.Reload()
            Geopend(Of Pedigree.FrmParamet)(Hoofdmenu.ParametersToolStripMenuItem, Function(f) f.Text)
            ' The second Reload reads back what closing the Parameters screen wrote, and the hen
            ' box colour must still be White.
            Instellingen.Reload()
            Assert.Equal("White", Instellingen.BoxkleurVrouwelijk)
        End Using
    End Sub

    <Fact>
    Public Sub PedigreeAsksTheRingAndTheKindAndPrintsIt()
        Dim Log As String = Path.GetTempFileName()
        ' The program is expected to write each file it hands to the viewer into this log.
        Environment.SetEnvironmentVariable("VIEWER_LOG", Log)
        Using Fouten As New Meldingen, Hoofdmenu As Pedigree.FrmHoofdmenu = NieuweDataMap()
            Pedigree.Init.RunQuery("pedigree.mdb", "insert into duiven (ringnummer,naam,geslacht) values ('12-3456789  ','Blauwe','M')")
            Dim Keuzes As Integer = 0
            ' Counts how often the choice menu opens and picks its first button each time.
            BijDialoog(Of NorteBex.FrmMenuMidden)(Sub(Menu)
                                                    Keuzes += 1
                                                    DirectCast(Menu.panKnoppen.Controls(0), Button).PerformClick()
                                                End Sub)
            ' First round: OK is pressed with an empty ring, and no menu may follow, so Keuzes
            ' stays 0.
            BijDialoog(Of NorteBex.frmInputDTBox)(Sub(Vraag) Vraag.btnOK.PerformClick())
            Hoofdmenu.PedigreeToolStripMenuItem.PerformClick()
            Assert.Equal(0, Keuzes)
            Dim Heel As Boolean
            BijDialoog(Of NorteBex.frmInputDTBox)(Sub(Vraag)
                                                    ' Checks that both the input field and OK lie fully
                                                    ' inside the dialog.
                                                    Heel = Vraag.InputDT1.Bottom <= Vraag.ClientSize.Height And Vraag.btnOK.Bottom <= Vraag.ClientSize.Height
                                                    ' The ring is typed without a dash; the file name
                                                    ' asserted below carries it as 12-3456789.
                                                    Vraag.InputDT1.Tekst = "123456789"
                                                    Vraag.btnOK.PerformClick()
                                                End Sub)
            Hoofdmenu.PedigreeToolStripMenuItem.PerformClick()
            Assert.Equal(1, Keuzes)
            Assert.True(Heel)
            ' The viewer runs apart from the test, so the log is polled for up to 50 × 200 ms = 10
            ' s.
            For Poging As Integer = 1 To 50
                If File.ReadAllText(Log).Contains("12-3456789Ped.pdf") Then Exit For
                Threading.Thread.Sleep(200)
            Next
            ' Trim drops the final line break, so the last entry of the log must be the pedigree
            ' PDF.
            Assert.EndsWith("12-3456789Ped.pdf", File.ReadAllText(Log).Trim)
            Assert.Empty(Fouten.Teksten)
        End Using
    End Sub

    <Fact>
    Public Sub IsDuifAanwezigFindsTheRingPaddedAndInAnyCase()
        Using Hoofdmenu As Pedigree.FrmHoofdmenu = NieuweDataMap()
            ' isDuifAanwezig is not public, so reflection invokes it on this main window.
            Dim Aanwezig = Function(Ring As String) CBool(GetType(Pedigree.FrmHoofdmenu).GetMethod("isDuifAanwezig", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Hoofdmenu, {Ring}))
            Assert.False(Aanwezig("BE-1234567"))
            ' The ring is stored in lower case with trailing spaces; the upper-case lookup must
            ' still find it.
            Pedigree.Init.RunQuery("pedigree.mdb", "insert into duiven (ringnummer) values ('be-1234567  ')")
            Assert.True(Aanwezig("BE-1234567"))
            Assert.False(Aanwezig("BE-1234568"))
        End Using
    End Sub

End Class
