Imports System.IO
Imports Pedigree.Init

''' <summary>The program's data and label code on the Jet and printer stand-ins.</summary>
Public Class DataTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a new main window and a new message catcher, and Dispose releases both once
    ''' the test ends.
    ''' </summary>
    Private ReadOnly Hoofdmenu As Pedigree.FrmHoofdmenu = NieuweDataMap()
    ''' <summary>
    ''' Assertions at the end of the tests check that Teksten stayed empty, so any message box a
    ''' statement raised fails the test.
    ''' </summary>
    Private ReadOnly Fouten As New Meldingen

    Public Sub Dispose() Implements IDisposable.Dispose
        Fouten.Dispose()
        Hoofdmenu.Dispose()
    End Sub

    ''' <summary>
    ''' Takes the last column of each row, trimmed and joined with commas, so a "top 1
    ''' recordnummer,naam" query yields just the name; no rows give "".
    ''' </summary>
    Private Function Namen(ByVal Sql As String) As String
        Dim Tafel As DataTable = RunQuery("pedigree.mdb", Sql)
        Assert.NotNull(Tafel)
        Return String.Join(",", Tafel.Rows.Cast(Of DataRow).Select(Function(r) Trim(CStr(r(Tafel.Columns.Count - 1)))))
    End Function

    <Fact>
    Public Sub CreateBestandReplacesTheFileWithTheNineTablesAndTheDefaultParameters()
        ' A row is added before the file is created again, so a count of zero at the end shows the
        ' file was replaced and not kept.
        RunQuery("pedigree.mdb", "insert into adres (naam) values ('Aerts')")
        Pedigree.CreateMDBbestanden.CreateBestand("pedigree.mdb")
        For Each Naam As String In {"parameter", "duiven", "adres", "losplaats", "vluchten", "vluchtendetail", "lijsten", "kweek", "kweekdetail"}
            Assert.True(BestaatTafel("pedigree.mdb", Naam), Naam)
        Next
        ' Asking for "Adres" must not find the table, so the new table has to carry the lower-case
        ' name.
        Assert.False(BestaatTafel("pedigree.mdb", "Adres"))
        Assert.Equal(0, RunQuery("pedigree.mdb", "select * from adres").Rows.Count)
        Dim Rij As DataRow = RunQuery("pedigree.mdb", "select * from Parameter").Rows.Cast(Of DataRow).Single
        Assert.Equal("Voorbeeldbedrijf", Rij("naam"))
        ' paramet05 comes back as the text "2", not as a number.
        Assert.Equal("2", Rij("paramet05"))
        Assert.True(CBool(Rij("parabool13")))
        Assert.False(CBool(Rij("parabool14")))
        Assert.Empty(Fouten.Teksten)
    End Sub

    <Fact>
    Public Sub TheProgramsStatementFormsGiveJetsResults()
        For Each Naam As String In {"Claes", "de Smet", "Aerts", "bakker"}
            RunQuery("pedigree.mdb", "insert into adres (naam) values ('" & Naam & "')")
        Next
        ' FrmAdressen: next and previous name, in Jet's order that ignores case.
        Assert.Equal("Aerts,bakker,Claes,de Smet", Namen("select naam from adres order by naam"))
        ' The statement is written as the program writes it, with no space before "order". Jet
        ' compares without case, so the name after 'Aerts' is 'bakker' and not 'Claes'.
        Assert.Equal("bakker", Namen("select top 1 recordnummer,naam from Adres where naam>'Aerts'order by naam"))
        ' Below 'claes' lie Aerts and bakker; descending order with top 1 gives bakker.
        Assert.Equal("bakker", Namen("select top 1  recordnummer,naam from Adres where naam<'claes'order by naam desc"))
        ' 'BAKKER' finds the row stored as 'bakker', because the comparison ignores case.
        Dim Nummer As Object = RunQuery("pedigree.mdb", "select recordnummer from adres where naam='BAKKER'").Rows(0)(0)
        RunQuery("pedigree.mdb", "Delete * from Adres where recordnummer = " & Nummer)
        Assert.Equal("Aerts,Claes,de Smet", Namen("select naam from adres order by naam"))

        ' FrmKweek: the chicks of breeding 00001 by the first five characters of their key.
        For Each Sleutel As String In {"00001001", "00002001", "00001002"}
            RunQuery("pedigree.mdb", "insert into kweekdetail (sleutel) values ('" & Sleutel & "')")
        Next
        ' Only keys whose first five characters are 00001 match, so 00002001 stays out of this
        ' list and survives the delete.
        Assert.Equal("00001001,00001002", Namen("select sleutel from kweekdetail where left(sleutel,5)='00001' order by sleutel"))
        RunQuery("pedigree.mdb", "Delete * from kweekdetail where left(sleutel,5) = '00001'")
        Assert.Equal("00002001", Namen("select sleutel from kweekdetail"))

        ' FrmAdressen's distance list: only sites with both coordinates.
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2) values ('Noyon','49.58','2,99')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2) values ('Nul','0','3.1')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1) values ('Leeg','50.1')")
        RunQuery("pedigree.mdb", "insert into losplaats (naam,wgs1,wgs2) values ('Tekst','abc','4.2')")
        ' Val stops at the comma in '2,99' and gives 2, which is still nonzero. Nul has wgs1 0,
        ' Leeg has no wgs2 and Tekst reads as 0, so only Noyon passes.
        Assert.Equal("Noyon", Namen("Select naam from losplaats where val(wgs1)<>0 and val(wgs2)<>0 order by naam"))

        ' Rings are stored padded to 12 and looked up trimmed, in any case.
        RunQuery("pedigree.mdb", "insert into duiven (ringnummer,naam) values ('NL-1234567  ','Blauwe')")
        ' The stored ring has two trailing spaces and upper case, yet the plain comparison with
        ' the lower-case ring still finds it.
        Assert.Equal("Blauwe", Namen("select ringnummer,naam from duiven where ringnummer='nl-1234567'"))
        Assert.Equal("Blauwe", Namen("select naam from duiven where trim(ringnummer)='nl-1234567'"))
        ' A ring that differs in one digit finds no row, and Namen returns "" for an empty result.
        Assert.Equal("", Namen("select naam from duiven where ringnummer='NL-1234568'"))
        Assert.Empty(Fouten.Teksten)
    End Sub

    <Fact>
    Public Sub EtikettenPrintsTheLabelSheetsToTheDefaultPrinter()
        ' Earlier PDFs are deleted so that the first PDF found afterwards belongs to this job.
        Dim Map As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        If Directory.Exists(Map) Then Array.ForEach(Directory.GetFiles(Map), AddressOf File.Delete)
        ' This prints to the printer, so the job reaches the PDF printer and does not stay in a
        ' preview.
        Printer.PrintAction = Printing.PrintAction.PrintToPrinter
        ' Seventeen labels, one more than the assertions below expect on a sheet, so the
        ' seventeenth must start a second page.
        For Etiket As Integer = 1 To 17
            Dim Lijnen(7) As String
            Lijnen(2) = "Etiket " & Etiket.ToString("00")
            Lijnen(3) = "Kerkstraat 1"
            Pedigree.Etiketten.EtikDruk(Lijnen, 1, New Double(7) {})
        Next
        Pedigree.Etiketten.EtikInitEinde()

        ' CUPS-PDF writes the job a little later; pdftotext ends each page with a form feed.
        Dim Tekst As String = ""
        Dim Uitvoer As String = Path.GetFullPath("etiketten.txt")
        ' Polls for up to 60 × 500 ms = 30 s; a PDF still being written can lack the last label,
        ' so the loop stops only once "Etiket 17" is read.
        For Poging As Integer = 1 To 60
            Dim Pdf As String = If(Directory.Exists(Map), Directory.GetFiles(Map, "*.pdf").FirstOrDefault, Nothing)
            If Pdf IsNot Nothing Then
                ' The final True makes Shell wait for pdftotext to finish before the output is
                ' read.
                Shell("pdftotext -layout """ & Pdf & """ """ & Uitvoer & """", AppWinStyle.Hide, True)
                If File.Exists(Uitvoer) Then Tekst = File.ReadAllText(Uitvoer)
                If Tekst.Contains("Etiket 17") Then Exit For
            End If
            Threading.Thread.Sleep(500)
        Next
        Assert.Contains("Etiket 01", Tekst)
        Assert.Contains("Kerkstraat 1", Tekst)
        Dim Bladen() As String = Tekst.Split(ChrW(12))
        ' Two pages end in two form feeds, so the split gives three parts: page one, page two and
        ' the empty text after the last feed.
        Assert.Equal(3, Bladen.Length)
        Assert.Contains("Etiket 16", Bladen(0))
        Assert.DoesNotContain("Etiket 17", Bladen(0))
        Assert.Contains("Etiket 17", Bladen(1))
    End Sub

    <Fact>
    Public Sub TheTableViewsWritersKeepOldDatesAndNameTheSchemaAsTheData()
        Dim Tafel As New DataTable
        Tafel.Columns.Add("geboren", GetType(Date))
        Tafel.Rows.Add(#5/1/1850#)
        Pedigree.AccessWriter.SaveDataTableToMdb(Tafel, Path.GetFullPath("tafel.mdb"), "Tafel")
        ' The 1850 date must come back unchanged from the new tafel.mdb.
        Assert.Equal(#5/1/1850#, CDate(RunQuery("tafel.mdb", "select geboren from Tafel").Rows(0)(0)))
        Pedigree.DataTableToXmlBasic.WriteDataTableToXml(Tafel, Path.GetFullPath("tafel.xml"), True)
        ' The schema is written beside the XML as tafel.xsd, and it must name the data
        ' "Transacties" even though the table was never given a name.
        Assert.Contains("name=""Transacties""", File.ReadAllText("tafel.xsd"))
    End Sub

    <Fact>
    Public Sub MbfKeepsZeroAndOne()
        Dim Mbf As New Pedigree.MBF
        ' MKS followed by CVS must give back exactly 0 and 1.
        Assert.Equal({0!, 1.0!}, {Mbf.CVS(Mbf.MKS(0)), Mbf.CVS(Mbf.MKS(1))})
    End Sub

End Class

''' <summary>
''' While it lives, closes each message box (MsgBox, such as RunQuery's error report) as it shows
''' and keeps its caption and text, so a failing statement fails the test instead of waiting.
''' </summary>
Friend Class Meldingen
    Implements IDisposable

    Public ReadOnly Teksten As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread while a modal message loop runs, so it can
    ''' close a box that blocks the test.
    ''' </summary>
    Private WithEvents Klok As New Timer With {.Interval = 100, .Enabled = True}

    Private Sub Klok_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Klok.Tick
        ' ToList copies the open forms first, because closing a form while looping over OpenForms
        ' would change the collection.
        For Each Venster As Form In Application.OpenForms.Cast(Of Form).ToList
            If Venster.GetType.Name = "MessageBoxForm" AndAlso Venster.Visible Then
                ' The text is read from a non-public field by reflection; when the field is
                ' missing, the ?. yields Nothing and only the caption is kept.
                Dim Veld = Venster.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Teksten.Add(Venster.Text & ": " & CStr(Veld?.GetValue(Venster)))
                Venster.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Klok.Dispose()
    End Sub

End Class
