''' <summary>
''' Shows one address record from the Adres table at a time and lets the user browse, search,
''' create, edit and delete records, and print labels and a distance list for the shown address.
''' Start fills the captions and label texts, clears the form and opens it modally. Every load goes
''' through LeesAdres, which clears the fields first and then fills them from one row. The field
''' RecordNummer holds the key of the shown record and is shared by the browsing, saving and
''' deleting handlers. Editing disables the navigation panels until Opslaan writes the fields back
''' and locks them again. The distance list goes through Printen, which sends each line to a PDF
''' document or to the printer and counts lines per page so that PrintHoofding1 starts each new
''' page.
''' </summary>
Public Class FrmAdressen
    ''' <summary>
    ''' Key of the shown address as text, empty when no record is loaded; it is pasted unquoted into
    ''' the SQL of reads, updates and deletes.
    ''' </summary>
    Dim RecordNummer As String
    ''' <summary>
    ''' When True, Printen builds a PDF with DynamicPDF; when False it writes to the shared printer
    ''' object, shown as a preview.
    ''' </summary>
    Dim NaarPDF As Boolean = True
    ''' <summary>
    ''' Chooses landscape instead of portrait for each new PDF page.
    ''' </summary>
    Dim Landschap As Boolean = False
    ''' <summary>
    ''' Width in characters of the dash rules; PrintHoofding1 resets it to the width of the column
    ''' header.
    ''' </summary>
    Dim LengteLijntje As Short = 120
    ''' <summary>
    ''' Lines per page before a closing rule and a page break; btnAfstanden sets it to 75 before
    ''' printing.
    ''' </summary>
    Dim AantalLijnen As Short = 50
    Dim Dubbeldruk As Boolean = False
    ''' <summary>
    ''' Lines counted on the current page; 0 means the next printed line opens a new page and, with
    ''' HoofdingPrinten 1, prints the header first.
    ''' </summary>
    Dim LijnTeller As Short = 0
    Dim IetsGedrukt As Boolean = False
    Dim Hoofding As String
    ''' <summary>
    ''' 1 makes every new page start with PrintHoofding1.
    ''' </summary>
    Dim HoofdingPrinten As Short = 1
    Dim MyPage As ceTe.DynamicPDF.Page
    Dim PDFDocument As ceTe.DynamicPDF.Document
    ''' <summary>
    ''' Translated texts filled by Taalzetter at indexes 1 to 11 (field labels) and 30 to 32; the
    ''' other slots stay Nothing.
    ''' </summary>
    Dim Taal(100) As String

    ''' <summary>
    ''' Each literal holds a Dutch and a French text separated by a backslash and is passed to
    ''' trimTaal with the current language code. This must run before Init, which builds the field
    ''' labels from the Taal entries.
    ''' </summary>
    Private Sub Taalzetter()
        Me.Text = trimTaal("Adressen\Adresse", Pedigree.Init.Taalcode)

        btnOpzoeken.Text = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)
        btnNieuw.Text = trimTaal("Creatie\Création", Pedigree.Init.Taalcode)
        btnWijzigen.Text = trimTaal("Wijzigen\Modification", Pedigree.Init.Taalcode)
        btnVolgende.Text = trimTaal("Volgende\Suivant", Pedigree.Init.Taalcode)
        btnVorige.Text = trimTaal("Vorige\Précédent", Pedigree.Init.Taalcode)
        btnVerwijderen.Text = trimTaal("Verwijderen\Delete", Pedigree.Init.Taalcode)
        btnOpslaan.Text = trimTaal("Opslaan\Sauvgarder", Pedigree.Init.Taalcode)
        btnEinde.Text = trimTaal("Einde\Fin", Pedigree.Init.Taalcode)
        btnEtiketten.Text = trimTaal("Etiketten\Etiquettes", Pedigree.Init.Taalcode)
        btnAfstanden.Text = trimTaal("Afstandslijst\Liste de distances", Pedigree.Init.Taalcode)
        btnSnelheid.Text = trimTaal("Snelheid\Vitesse", Pedigree.Init.Taalcode)
        btnTabel.Text = trimTaal("Tabel snelheid\Tableaux vitesse", Pedigree.Init.Taalcode)
        btnAdreslijst.Text = trimTaal("Afdruk adreslijst\Liste d'adresses", Pedigree.Init.Taalcode)

        Taal(1) = trimTaal("Nummer\Numéro", Pedigree.Init.Taalcode)
        Taal(2) = trimTaal("Naam\Nom.", Pedigree.Init.Taalcode)
        Taal(3) = trimTaal("Straat + nr\Rue + no", Pedigree.Init.Taalcode)
        Taal(4) = trimTaal("Postcode\Code postal", Pedigree.Init.Taalcode)
        Taal(5) = trimTaal("Gemeente\Localité", Pedigree.Init.Taalcode)
        Taal(6) = trimTaal("Telefoon\Telephone", Pedigree.Init.Taalcode)
        Taal(7) = trimTaal("Code\Code", Pedigree.Init.Taalcode)
        Taal(8) = trimTaal("Info\Info", Pedigree.Init.Taalcode)
        Taal(9) = trimTaal("Wgs 1\Wgs 1", Pedigree.Init.Taalcode)
        Taal(10) = trimTaal("Wgs 2\Wgs 2", Pedigree.Init.Taalcode)
        Taal(11) = trimTaal("Nationaal nummer\Numéro national", Pedigree.Init.Taalcode)
        Taal(30) = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)
        Taal(31) = trimTaal("Nummer staat reeds\Données exite déjà", Pedigree.Init.Taalcode)
        Taal(32) = trimTaal("Verwijderen\Delete", Pedigree.Init.Taalcode)

        ' Help for this form is set here by topic id on the shared help provider, and again by
        ' topic file on a new provider in Init.
        InitPedigree.DthokbeheerHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        InitPedigree.DthokbeheerHelp.SetHelpKeyword(Me, "12")
    End Sub

    ''' <summary>
    ''' Runs after Taalzetter: it blanks the captions of the search and browse buttons just set
    ''' there. Each field label is padded so the colons line up; a four-letter text padded to 11
    ''' gets seven spaces, then " :" is appended.
    ''' </summary>
    Private Sub Init()
        Me.btnOpzoeken.Text = ""
        Me.btnVolgende.Text = ""
        Me.btnVorige.Text = ""
        Me.inpNummer.LabelNaam = Me.Taal(1).PadRight(11) & " :"
        Me.inpNaam.LabelNaam = Me.Taal(2).PadRight(11) & " :"
        Me.inpAdres.LabelNaam = Me.Taal(3).PadRight(11) & " :"
        Me.inpPostcode.LabelNaam = Me.Taal(4).PadRight(11) & " :"
        Me.inpGemeente.LabelNaam = Me.Taal(5).PadRight(8) & " :"
        Me.inpTelefoon.LabelNaam = Me.Taal(6).PadRight(11) & " :"
        Me.inpCode.LabelNaam = Me.Taal(7).PadRight(11) & " :"
        Me.inpInfo.LabelNaam = Me.Taal(8).PadRight(11) & " :"
        Me.inpWgs1.LabelNaam = Me.Taal(9).PadRight(11) & " :"
        Me.inpWgs2.LabelNaam = Me.Taal(10).PadRight(11) & " :"
        Me.inpNationaalnummer.LabelNaam = Me.Taal(11).PadRight(17) & " :"
        'help
        Dim help As New System.Windows.Forms.HelpProvider
        help.HelpNamespace = InitPedigree.HelpBestand
        help.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        help.SetHelpKeyword(Me, "html\adressen.htm")
    End Sub

    ''' <summary>
    ''' Order matters: texts first, then labels built from them, then an empty read-only form, and
    ''' only then the modal dialog, which blocks until the form closes.
    ''' </summary>
    Public Sub Start()
        Taalzetter()
        Init()
        VeldenOpNul()
        ShowDialog()
    End Sub
    Private Sub btnOpzoekNummer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpzoekNummer.Click
        OpzoekAdres(1)
    End Sub

    Private Sub btnOpzoekNaam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpzoekNaam.Click
        OpzoekAdres(2)
    End Sub

    ''' <summary>
    ''' opWat 2 lists the addresses by name and any other value lists them by number;
    ''' FrmOpzoeken.Opzoek shows the list and returns the chosen row index, or -1 when nothing is
    ''' chosen.
    ''' </summary>
    Private Sub OpzoekAdres(ByVal opWat As Short)
        Dim sql As String
        Dim Teller As Integer = -1
        Dim dt As System.Data.DataTable

        ' Cleared first so that a cancelled search leaves RecordNummer empty, and LeesAdres then
        ' shows an empty form.
        RecordNummer = ""
        If opWat = 2 Then
            sql = "select recordnummer,naam,gemeente from Adres order by naam"
        Else
            sql = "select recordnummer,naam,gemeente from Adres order by recordnummer"
        End If
        dt = Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
        Teller = FrmOpzoeken.Opzoek(dt, "", 1, "0525250000000000000000000000000000000000000", "LLLLLLLLLLLRLLLLLLll", Taal(30))
        If Teller <> -1 Then RecordNummer = CStr(dt.Rows(Teller).Item("recordnummer"))
        dt = Nothing

        Call LeesAdres(RecordNummer)
    End Sub

    ''' <summary>
    ''' Always clears the form first, so a blank key or a key with no row leaves the form empty and
    ''' returns False; it returns True only when a row was found and copied into the fields. The
    ''' argument is ByVal, so callers can pass RecordNummer even though VeldenOpNul empties that
    ''' field.
    ''' </summary>
    Private Function LeesAdres(ByVal vRecordNummer As String) As Boolean
        Dim sql As String
        Dim dt As System.Data.DataTable
        Dim ok As Boolean = False

        ' This also locks every field, so a record is always shown read-only after loading.
        Call VeldenOpNul()

        If vRecordNummer.Trim = "" Then Exit Function

        sql = "select * from Adres where recordnummer=" & vRecordNummer
        dt = Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
        If dt.Rows.Count > 0 Then
            ' RecordNummer is set again here because VeldenOpNul emptied it.
            RecordNummer = dt.Rows(0).Item("recordnummer").ToString
            Me.inpNummer.Tekst = RecordNummer
            Me.inpNaam.Tekst = dt.Rows(0).Item("naam").ToString
            Me.inpAdres.Tekst = dt.Rows(0).Item("adres").ToString
            Me.inpPostcode.Tekst = dt.Rows(0).Item("postcode").ToString
            Me.inpGemeente.Tekst = dt.Rows(0).Item("gemeente").ToString
            Me.inpTelefoon.Tekst = dt.Rows(0).Item("telefoon").ToString
            Me.inpCode.Tekst = dt.Rows(0).Item("code").ToString
            Me.inpInfo.Tekst = dt.Rows(0).Item("info").ToString
            Me.inpWgs1.Tekst = dt.Rows(0).Item("wgs1").ToString
            Me.inpWgs2.Tekst = dt.Rows(0).Item("wgs2").ToString
            Me.inpNationaalnummer.Tekst = dt.Rows(0).Item("nationaalnummer").ToString
            ok = True
        End If
        dt = Nothing

        LeesAdres = ok
    End Function

    ''' <summary>
    ''' Saves the shown fields over the row with the given key. When the name is blank, the row is
    ''' deleted and the form is cleared and locked instead; this is how a new record left without a
    ''' name is discarded.
    ''' </summary>
    Private Sub SchrijfAdres(ByVal vRecordNummer As String)
        Dim sql As String = ""

        If Trim(vRecordNummer) = "" Then Exit Sub

        If Trim(Me.inpNaam.Tekst) = "" Then
            ' The delete uses the field RecordNummer rather than the parameter; btnOpslaan passes
            ' the field, so both hold the same key there.
            sql = "Delete * from Adres where recordnummer = " & RecordNummer
            Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
            Call DisabledVelden()
            Call VeldenOpNul()
        Else
            sql = "update Adres set "
            ' Every text value has its single quotes doubled, so a'b becomes a''b inside the
            ' quoted SQL literal; the key in the where clause is used as is.
            sql = sql & "naam='" & inpNaam.Tekst.Replace("'", "''") & "',"
            sql = sql & "adres='" & Me.inpAdres.Tekst.Replace("'", "''") & "',"
            sql = sql & "postcode='" & Me.inpPostcode.Tekst.Replace("'", "''") & "',"
            sql = sql & "gemeente='" & Me.inpGemeente.Tekst.Replace("'", "''") & "',"
            sql = sql & "telefoon='" & Me.inpTelefoon.Tekst.Replace("'", "''") & "',"
            sql = sql & "code='" & Me.inpCode.Tekst.Replace("'", "''") & "',"
            sql = sql & "info='" & Me.inpInfo.Tekst.Replace("'", "''") & "',"
            sql = sql & "wgs1='" & Me.inpWgs1.Tekst.Replace("'", "''") & "',"
            sql = sql & "wgs2='" & Me.inpWgs2.Tekst.Replace("'", "''") & "',"
            sql = sql & "nationaalnummer='" & Me.inpNationaalnummer.Tekst.Replace("'", "''") & "' "
            sql = sql & "where recordnummer =" & vRecordNummer & " "
            Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
        End If
    End Sub

    Private Sub SchrijfNieuweAdres()
        Dim sql As String = ""
        Dim dt As System.Data.DataTable
        ' A placeholder row named 'Vrij' is inserted and found again by that name to learn its
        ' number, the highest of such rows: one left by an earlier, unsaved entry has a lower one.
        sql = "insert into Adres  (naam) values('Vrij')"
        Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
        dt = Pedigree.Init.RunQuery(DataBestand, "select recordnummer,naam from Adres where naam = 'Vrij' order by recordnummer desc", False, Nothing)
        ' The new key is kept only in RecordNummer. btnNieuw shows it, and the row keeps the name
        ' 'Vrij' until Opslaan overwrites it or deletes it.
        RecordNummer = dt.Rows(0).Item("recordnummer").ToString
        dt = Nothing
    End Sub

    ''' <summary>
    ''' The number field is not enabled here, so the key stays read-only while editing. Opslaan is
    ''' highlighted because it is the way out of edit mode.
    ''' </summary>
    Private Sub EnableVelden()
        Me.inpNaam.TekstEnabled = True
        Me.inpAdres.TekstEnabled = True
        Me.inpPostcode.TekstEnabled = True
        Me.inpGemeente.TekstEnabled = True
        Me.inpTelefoon.TekstEnabled = True
        Me.inpCode.TekstEnabled = True
        Me.inpInfo.TekstEnabled = True
        Me.inpWgs1.TekstEnabled = True
        Me.inpWgs2.TekstEnabled = True
        Me.inpNationaalnummer.TekstEnabled = True
        Me.btnOpslaan.BackColor = Color.LightBlue
        Me.btnOpslaan.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks every field including the number, and greys out Opslaan by giving it the form's
    ''' background colour.
    ''' </summary>
    Private Sub DisabledVelden()
        Me.inpNummer.TekstEnabled = False
        Me.inpNaam.TekstEnabled = False
        Me.inpAdres.TekstEnabled = False
        Me.inpPostcode.TekstEnabled = False
        Me.inpGemeente.TekstEnabled = False
        Me.inpTelefoon.TekstEnabled = False
        Me.inpCode.TekstEnabled = False
        Me.inpInfo.TekstEnabled = False
        Me.inpWgs1.TekstEnabled = False
        Me.inpWgs2.TekstEnabled = False
        Me.inpNationaalnummer.TekstEnabled = False
        Me.btnOpslaan.BackColor = Me.BackColor
        Me.btnOpslaan.Enabled = False
    End Sub

    ''' <summary>
    ''' Locks the form before emptying it and empties RecordNummer too, so Opslaan is disabled and
    ''' the handlers that check inpNummer do nothing until a record is loaded again.
    ''' </summary>
    Private Sub VeldenOpNul()
        Call DisabledVelden()
        RecordNummer = ""
        Me.inpNummer.Tekst = ""
        Me.inpNaam.Tekst = ""
        Me.inpAdres.Tekst = ""
        Me.inpPostcode.Tekst = ""
        Me.inpGemeente.Tekst = ""
        Me.inpTelefoon.Tekst = ""
        Me.inpCode.Tekst = ""
        Me.inpInfo.Tekst = ""
        Me.inpWgs1.Tekst = ""
        Me.inpWgs2.Tekst = ""
        Me.inpNationaalnummer.Tekst = ""
    End Sub

    ''' <summary>
    ''' Loads the address whose name follows the shown one alphabetically. With an empty form the
    ''' name is "", so the first name is loaded. On the last name no row is found, RecordNummer
    ''' keeps its value and the same record is reloaded. The test is strictly greater, so from a
    ''' name shared by two rows it jumps past both.
    ''' </summary>
    Private Sub btnVolgende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolgende.Click
        Dim sql As String
        Dim dt As System.Data.DataTable

        sql = "select top 1 recordnummer,naam from Adres where naam>'" & Me.inpNaam.Tekst.Replace("'", "''") & "'order by naam"
        dt = Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
        If dt.Rows.Count > 0 Then RecordNummer = CStr(dt.Rows(0).Item("recordnummer"))
        dt = Nothing

        Call LeesAdres(RecordNummer)
    End Sub

    ''' <summary>
    ''' Mirror of btnVolgende in reverse name order. With an empty form nothing is smaller than "",
    ''' so no row is found and the form stays empty. On the first name, the same record is reloaded.
    ''' </summary>
    Private Sub btnVorige_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVorige.Click
        Dim sql As String
        Dim dt As System.Data.DataTable

        sql = "select top 1  recordnummer,naam from Adres where naam<'" & Me.inpNaam.Tekst.Replace("'", "''") & "'order by naam desc"
        dt = Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
        If dt.Rows.Count > 0 Then RecordNummer = CStr(dt.Rows(0).Item("recordnummer"))
        dt = Nothing

        Call LeesAdres(RecordNummer)
    End Sub

    ''' <summary>
    ''' Re-enables both search buttons, which edit mode disables, and searches by name.
    ''' </summary>
    Private Sub btnOpzoeken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpzoeken.Click
        Me.btnOpzoekNaam.Enabled = True
        Me.btnOpzoekNummer.Enabled = True
        OpzoekAdres(2)
    End Sub

    ''' <summary>
    ''' Inserts the placeholder row at once so that a real key can be shown. Navigation, Einde and
    ''' the search buttons are disabled, so the only way on is Opslaan, which saves the typed fields
    ''' over that row or, with a blank name, deletes it.
    ''' </summary>
    Private Sub btnNieuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNieuw.Click
        Me.panKnoppen.Enabled = False
        Me.btnEinde.Enabled = False
        Me.btnOpzoekNaam.Enabled = False
        Me.btnOpzoekNummer.Enabled = False
        Call VeldenOpNul()
        Call SchrijfNieuweAdres()
        Me.inpNummer.Tekst = RecordNummer
        Call EnableVelden()
        Me.inpNaam.Focus()
        Me.panKnoppenRechts.Enabled = False
    End Sub

    ''' <summary>
    ''' Needs a loaded record; unlike btnNieuw it writes nothing to the database until Opslaan.
    ''' </summary>
    Private Sub btnWijzigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWijzigen.Click
        If Me.inpNummer.Tekst.Trim = "" Then Exit Sub

        Me.panKnoppen.Enabled = False
        Me.btnEinde.Enabled = False
        Me.btnOpzoekNaam.Enabled = False
        Me.btnOpzoekNummer.Enabled = False
        inpNummer.TekstEnabled = False
        Call EnableVelden()
        Me.inpNaam.Focus()
        Me.panKnoppenRechts.Enabled = False
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button; only Yes deletes the row of
    ''' RecordNummer and empties the form.
    ''' </summary>
    Private Sub btnVerwijderen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerwijderen.Click
        Dim sql As String

        If Me.inpNummer.Tekst.Trim = "" Then Exit Sub

        Pedigree.Init.PlaySound(Pedigree.Init.Soundcode.OPGEPAST)
        If MsgBox(Taal(32) & "  : " & Me.inpNaam.Tekst, MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sql = "Delete * from Adres where recordnummer = " & RecordNummer
            Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)
            DisabledVelden()
            VeldenOpNul()
            Me.inpNummer.Tekst = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes only when a number is shown; in every case it locks the fields and re-enables the
    ''' buttons that edit mode turned off.
    ''' </summary>
    Private Sub btnOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpslaan.Click
        If Me.inpNummer.Tekst.Trim <> "" Then
            Call SchrijfAdres(RecordNummer)
        End If
        Call DisabledVelden()
        Me.btnEinde.Enabled = True
        Me.panKnoppen.Enabled = True
        Me.panKnoppenRechts.Enabled = True
        Me.btnOpzoekNaam.Enabled = True
        Me.btnOpzoekNummer.Enabled = True
    End Sub

    Private Sub FrmAdressen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Prints a preview sheet of labels that all show the current address: 24 per sheet, or 16 when
    ''' InitPedigree.Paramet(5) is 1, a value also passed to EtikDruk. Slot 1 of the text array
    ''' stays blank; slots 2 to 6 hold the national number, name, street, postcode with locality,
    ''' and both coordinates joined by "/".
    ''' </summary>
    Private Sub btnEtiketten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEtiketten.Click
        If Me.inpNummer.Tekst.Trim = "" Then Exit Sub

        Dim TekstArray(10) As String
        Dim PvMat(10) As Double
        Dim Teller1 As Short
        Dim aantaletiketten As Short = 24

        Pedigree.Init.Printer.PrintAction = Printing.PrintAction.PrintToPreview
        Pedigree.Init.Printer.CurrentX = 0
        Pedigree.Init.Printer.CurrentY = 0
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If InitPedigree.Paramet(5) = 1 Then aantaletiketten = 16
        For Teller1 = 1 To aantaletiketten 'etiketten per blad
            PvMat(2) = 12
            TekstArray(1) = ""
            TekstArray(2) = Me.inpNationaalnummer.Tekst
            TekstArray(3) = Me.inpNaam.Tekst
            TekstArray(4) = Me.inpAdres.Tekst
            ' The inner Trim removes spaces around the postcode, and the outer Trim drops the
            ' joining space when a part is empty: postcode "" and locality "X" give "X", not " X".
            TekstArray(5) = Trim(Trim(Me.inpPostcode.Tekst) & " " & Me.inpGemeente.Tekst)
            TekstArray(6) = Me.inpWgs1.Tekst & "/" & Me.inpWgs2.Tekst
            EtikDruk(TekstArray, CInt(InitPedigree.Paramet(5)), PvMat)
        Next
        EtikInitEinde()

        Pedigree.Init.Printer.EndDoc()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' For each losplaats row with both coordinates nonzero, prints its name, its coordinates, the
    ''' value at index 4 (headed "basis") and the distance from the shown address.
    ''' UitmaakBerekeningen.BerekenAfstand computes that distance from the two coordinate pairs.
    ''' </summary>
    Private Sub btnAfstanden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAfstanden.Click
        If Me.inpNummer.Tekst.Trim = "" Then Exit Sub

        Dim teller As Short
        Dim sql As String
        Dim afstand As Double
        Dim tekst As String
        Dim dt As System.Data.DataTable

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' With 75 lines per page and a header that leaves LijnTeller at 14, each full page holds
        ' 61 distance lines before PrintPDF or PrintPrinter closes it with a rule.
        HoofdingPrinten = 1
        AantalLijnen = 75

        IetsGedrukt = False
        sql = "Select * from losplaats where val(wgs1)<>0 and val(wgs2)<>0 order by naam"

        dt = Pedigree.Init.RunQuery(DataBestand, sql, False, Nothing)

        If Not NaarPDF Then
            Pedigree.Init.Printer.PrintAction = Printing.PrintAction.PrintToPreview
            Pedigree.Init.Printer.CurrentX = 0
            Pedigree.Init.Printer.CurrentY = 0
            Pedigree.Init.Printer.Orientation = Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants.vbPRORPortrait
        Else
            PDFDocument = New ceTe.DynamicPDF.Document
        End If

        IetsGedrukt = True
        LijnTeller = 0
        For teller = 0 To dt.Rows.Count - 1
            afstand = UitmaakBerekeningen.BerekenAfstand(inpWgs1.Tekst, inpWgs2.Tekst, dt.Rows(teller).Item(2), dt.Rows(teller).Item(3))
            tekst = "* " & Pedigree.Init.Dt.FnLRC(dt.Rows(teller).Item(1), 25, "") & " * " & Pedigree.Init.Dt.FnLRC(dt.Rows(teller).Item(2), 9, "") & " * " & Pedigree.Init.Dt.FnLRC(dt.Rows(teller).Item(3), 9, "") & " * "
            ' Right(Space(8) & x, 8) right-aligns a value in 8 columns: "12.5" becomes four spaces
            ' followed by "12.5", and a value longer than 8 loses its leftmost characters.
            tekst = tekst & Microsoft.VisualBasic.Right(Space(8) & Trim(dt.Rows(teller).Item(4)), 8) & " * "
            ' Str writes the distance with a period as the decimal separator whatever the locale,
            ' plus a leading space for positive values, which Trim removes before the padding.
            tekst = tekst & Microsoft.VisualBasic.Right(Space(8) & Trim(Str(afstand)), 8) & " *"
            Printen(tekst, 0, 0, 11, Dubbeldruk, "")
        Next
        ' A last line that filled the page has closed it already, with its own rule.
        If LijnTeller <> 0 Or dt.Rows.Count = 0 Then Printen(New String("-"c, LengteLijntje), 0, 0, 11, Dubbeldruk, "")
        ' A page still open after the loop is handed to Printen as "@page", which adds it to the
        ' PDF document or starts a new printer page.
        If LijnTeller <> 0 Then Printen("@page", 0, 0, 11, Dubbeldruk, "")
        If IetsGedrukt Then
            If Not NaarPDF Then
                Pedigree.Init.Printer.EndDoc()
            Else
                Try
                    ' The name is relative, so the file goes to the current working directory and
                    ' is opened from there with its associated viewer, only once it is written.
                    PDFDocument.Draw("afstandskaart.pdf")
                    System.Diagnostics.Process.Start("afstandskaart.pdf")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        End If
        dt = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnSnelheid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSnelheid.Click
        If Me.inpNummer.Tekst.Trim = "" Then Exit Sub

        FrmSnelheid.Start(inpNummer.Tekst)
    End Sub

    Private Sub btnTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTabel.Click
        If Me.inpNummer.Tekst.Trim = "" Then Exit Sub

        FrmSnelheid.Start(Me.inpNummer.Tekst)
    End Sub

    ''' <summary>
    ''' Opens the list form for the "adres" table; unlike the other print buttons, it needs no
    ''' loaded record.
    ''' </summary>
    Private Sub btnAdreslijst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdreslijst.Click
        FrmLijsten.Start(DataBestand, "adres", "")
    End Sub

    Private Sub btnEinde_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEinde.Click
        Me.Close()
    End Sub

    Private Sub Printen(ByRef Tekst As String,
    ByRef Rij As Double, ByRef Kol As Double,
    ByRef Fontgrote As Double, Optional ByRef FontDubbel As Boolean = False, Optional ByRef FontNaam As String = "")
        IetsGedrukt = True
        If NaarPDF Then
            If Tekst = "@page" Then
                PDFDocument.Pages.Add(MyPage)
            Else
                PrintPDF(Tekst, Rij, Kol, CSng(Fontgrote), FontDubbel, FontNaam)
            End If
        Else
            If Tekst = "@page" Then
                Pedigree.Init.Printer.NewPage()
            Else
                PrintPrinter(Tekst, Rij, Kol, Fontgrote, FontDubbel, FontNaam)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The font name is set first and replaced by Courier New when empty, so that fixed-width
    ''' columns line up.
    ''' </summary>
    Private Sub PrintPrinter(ByRef Tekst As String, ByRef Rij As Double, ByRef Kol As Double,
    ByRef VfontSize As Single, Optional ByRef FontDubbel As Boolean = False, Optional ByRef FontNaam As String = "")
        Pedigree.Init.Printer.FontName = FontNaam
        Pedigree.Init.Printer.FontSize = VfontSize
        Pedigree.Init.Printer.FontBold = FontDubbel
        If FontNaam = "" Then Pedigree.Init.Printer.FontName = "courier new"
        If Kol <> 0 Then Pedigree.Init.Printer.CurrentX = (Kol * 100) - 100
        ' On the first line of a page the header is printed before the text itself.
        If LijnTeller = 0 Then
            If HoofdingPrinten = 1 Then PrintHoofding1()

        End If
        Pedigree.Init.Printer.Print(Tekst)
        LijnTeller = LijnTeller + 1
        If LijnTeller < AantalLijnen Then
            If Rij = 0 Then 'niet in pdf
                Pedigree.Init.Printer.CurrentY = Pedigree.Init.Printer.CurrentY - VfontSize
            Else
                Pedigree.Init.Printer.CurrentY = (Rij * VfontSize) - VfontSize
            End If
        Else
            Pedigree.Init.Printer.Print(New String("-"c, LengteLijntje))
            LijnTeller = 0
            Pedigree.Init.Printer.CurrentY = 0
            Pedigree.Init.Printer.NewPage()
        End If

    End Sub

    ''' <summary>
    ''' PdfRij is Static, so the vertical position carries over between calls and is reset only when
    ''' a page starts or ends.
    ''' </summary>
    Private Sub PrintPDF(ByVal vTekst As String, ByVal Rij As Double, ByVal Kol As Double,
    ByVal VfontSize As Single, ByVal vBold As Boolean,
    Optional ByRef FontNaam As String = "")
        Dim f As ceTe.DynamicPDF.Font
        Dim V As ceTe.DynamicPDF.PageElements.Label
        Dim kl As Integer
        Static PdfRij As Integer

        If vBold Then
            f = ceTe.DynamicPDF.Font.CourierBold
        Else
            f = ceTe.DynamicPDF.Font.Courier
        End If

        ' Converts the column to an x offset: Kol 1 gives 0 and Kol 3 gives 10; Kol 0 also gives
        ' 0.
        If Kol = 0 Then
            kl = 0
        Else
            kl = CInt((Kol * 5) - 5)
        End If

        ' Opens a new Legal-size page, portrait or landscape according to Landschap, and draws the
        ' header on it first.
        If LijnTeller = 0 Then
            PdfRij = 0
            If Landschap Then
                MyPage = New ceTe.DynamicPDF.Page(ceTe.DynamicPDF.PageSize.Legal, ceTe.DynamicPDF.PageOrientation.Landscape)
            Else
                MyPage = New ceTe.DynamicPDF.Page(ceTe.DynamicPDF.PageSize.Legal, ceTe.DynamicPDF.PageOrientation.Portrait)
            End If
            MyPage.Dimensions.SetMargins(10, 10, 0, 0)
            If HoofdingPrinten = 1 Then PrintHoofding1()
        End If
        V = New ceTe.DynamicPDF.PageElements.Label(vTekst, kl, PdfRij, 1000, 10, f, VfontSize)
        MyPage.Elements.Add(V)

        LijnTeller = LijnTeller + 1
        ' Rij 0 moves down by the font size, so 11-point lines land at 0, 11 and 22. A nonzero Rij
        ' places the next line at (Rij - 1) times the font size.
        If LijnTeller < AantalLijnen Then
            If Rij = 0 Then 'niet in pdf
                PdfRij = CInt(PdfRij + VfontSize)
            Else
                PdfRij = CInt((Rij * VfontSize) - VfontSize)
            End If
        Else

            ' On a full page, the rule goes 7 points below the current position, the page joins
            ' the document, and the counters reset so the next line opens a fresh page.
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Label(New String("-"c, LengteLijntje), kl, PdfRij + 7, 1000, 10, f, VfontSize))
            PDFDocument.Pages.Add(MyPage)
            LijnTeller = 0
            PdfRij = 0
        End If
    End Sub

    ''' <summary>
    ''' Prints the address block of the shown record, then the column header with a rule above and
    ''' below it; PrintPDF or PrintPrinter calls it when LijnTeller is 0.
    ''' </summary>
    Private Sub PrintHoofding1()
        Dim tekst As String
        tekst = trimTaal("* Losplaats                 *     wgs1  *     wgs2  *    basis *  afstand *\* Lieux de lâcher           *     wgs1  *     wgs2  *     base * distance *", Pedigree.Init.Taalcode)
        ' The rules take the width of the header in the chosen language, including the closing
        ' rules printed later.
        LengteLijntje = Len(tekst)
        ' Set to 7 before the header's own Printen calls so that they don't find 0 and re-enter
        ' the header; its seven lines then leave the counter at 14.
        LijnTeller = 7
        Call Printen(Me.inpNaam.Tekst, 0, 0, 12, Dubbeldruk, "")
        Call Printen(Me.inpAdres.Tekst, 0, 0, 12, Dubbeldruk, "")
        Call Printen(Trim(Trim(Me.inpPostcode.Tekst) & " " & Me.inpGemeente.Tekst), 0, 0, 12, Dubbeldruk, "")

        Call Printen(Me.inpWgs1.Tekst & "/" & Me.inpWgs2.Tekst, 0, 0, 12, Dubbeldruk, "")
        Call Printen(New String("-"c, LengteLijntje), 0, 0, 11, Dubbeldruk, "")
        Call Printen(tekst, 0, 0, 11, Dubbeldruk, "")
        Call Printen(New String("-"c, LengteLijntje), 0, 0, 11, Dubbeldruk, "")

    End Sub

End Class
