''' <summary>
''' Keeps breeding records in a modal form: a header row in table kweek, up to 300 offspring lines
''' in kweekdetail, and, for each ring number entered, a new row in duiven if none exists yet. Start
''' sets the language texts, builds the grid and clears the fields, then shows the form; the buttons
''' then drive search, browse, create, edit, delete, save and print. A kweek is loaded into the form
''' only by LeesKweek, which clears everything first and then fills the header fields and the grid.
''' Saving goes through SchrijfKweek, which updates the header row by RecordNummer and rewrites
''' every detail row. RecordNummer, Nummer and the bolOpzoek and bolCreatie flags carry state
''' between the event handlers, and Creatie or Wijzigen lock the navigation panels until Opslaan
''' unlocks them.
''' </summary>
Public Class FrmKweek
    '   ================================
    '   + Variabelen in deze stukjes   +
    '   ================================

    Private RecordNummer As String              'Nummer van de record
    ''' <summary>
    ''' Number chosen by search or browse and passed to LeesKweek. VeldenOpNul does not clear it, so
    ''' it can keep a value from an earlier selection.
    ''' </summary>
    Private Nummer As String = ""               'Nr van de kweek
    ''' <summary>
    ''' Set by Opzoeken and cleared by Creatie and Wijzigen. While it is True, leaving the number
    ''' field loads the typed number at once.
    ''' </summary>
    Private bolOpzoek As Boolean = False        'Zit de form in opzoek mode
    ''' <summary>
    ''' True from Creatie until Opslaan. While it is True, leaving the number field rejects a number
    ''' that already exists.
    ''' </summary>
    Private bolCreatie As Boolean = False       'Creatie van de naam
    Private NaarPDF As Boolean = True      'Printen naar Pdf
    Private Landschap As Boolean = False        'Afdrukken in landschap
    Private LengteLijntje As Short = 120        'Lengte van een lijntje op de pagina
    Private AantalLijnen As Short = 50          'Aantal lijnen per pagina
    Private Dubbeldruk As Boolean = False       'Afdruk op voor en achterzijde van het papier
    Private LijnTeller As Short = 0             'Moet om de 2 lijnen herhaalde lijnen worden aangevuld
    Private IetsGedrukt As Boolean = False      'Indien iets aan het gedrukt moet worden dan dit op true
    Private Hoofding As String                  'Hoofding van de pagina
    Private HoofdingPrinten As Short = 1        'Binnen een print procedure telkens nakijken of de koppen moeten worden geplaatst
    Private MyPage As ceTe.DynamicPDF.Page
    Private PDFDocument As ceTe.DynamicPDF.Document
    ''' <summary>
    ''' Holds localized strings by fixed index. Taalzetter fills 1 to 4, 30 to 32, 35 and 36, and
    ''' the other slots stay Nothing.
    ''' </summary>
    Private Taal(100) As String

    ''' <summary>
    ''' Sets the captions and the Taal strings for the current Taalcode. Each literal holds two
    ''' variants separated by a backslash, and trimTaal returns the one for Taalcode.
    ''' </summary>
    Private Sub Taalzetter()
        Me.Text = trimTaal("Kweek\Elevage", Pedigree.Init.Taalcode)
        btnOpzoeken.Text = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)
        btnNieuw.Text = trimTaal("Creatie\Création", Pedigree.Init.Taalcode)
        btnWijzigen.Text = trimTaal("Wijzigen\Modification", Pedigree.Init.Taalcode)
        btnVolgende.Text = trimTaal("Volgende\Suivant", Pedigree.Init.Taalcode)
        btnVorige.Text = trimTaal("Vorige\Précédent", Pedigree.Init.Taalcode)
        btnVerwijderen.Text = trimTaal("Verwijderen\Delete", Pedigree.Init.Taalcode)
        btnOpslaan.Text = trimTaal("Opslaan\Sauvgarder", Pedigree.Init.Taalcode)
        btnAfdruk.Text = trimTaal("Afdruk fiche\Fiche", Pedigree.Init.Taalcode)
        btnEinde.Text = trimTaal("Einde\Fin", Pedigree.Init.Taalcode)

        Taal(1) = trimTaal("Nummer\Numéro", Pedigree.Init.Taalcode)
        Taal(2) = trimTaal("Naam\Nom.", Pedigree.Init.Taalcode)
        Taal(3) = trimTaal("Vader\Père", Pedigree.Init.Taalcode)
        Taal(4) = trimTaal("Moeder\Mère", Pedigree.Init.Taalcode)
        Taal(30) = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)
        Taal(31) = trimTaal("Nummer staat reeds\Données exite déjà", Pedigree.Init.Taalcode)
        Taal(32) = trimTaal("Verwijderen\Delete", Pedigree.Init.Taalcode)
        Taal(35) = trimTaal("Opzoeken vader\Chercher père", Pedigree.Init.Taalcode)
        Taal(36) = trimTaal("Opzoeken moeder\Chercher mère", Pedigree.Init.Taalcode)

        ' Links the form to help topic id 14 through the form's existing help provider. Init later
        ' sets up a separate provider by file and keyword.
        DthokbeheerHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        DthokbeheerHelp.SetHelpKeyword(Me, 14)
    End Sub

    ''' <summary>
    ''' Must run after Taalzetter because it reads Taal(1) to Taal(4). It also blanks three button
    ''' captions that Taalzetter has just set, so those buttons show no text.
    ''' </summary>
    Private Sub Init()
        btnOpzoeken.Text = ""
        btnVolgende.Text = ""
        btnVorige.Text = ""
        ' Pads each label to 10 characters before " :" so the colons line up. PadRight does not
        ' shorten longer labels, so those push their colon to the right.
        inpNummer.LabelNaam = Taal(1).PadRight(10) & " :"
        inpNaam.LabelNaam = Taal(2).PadRight(10) & " :"
        inpVader.LabelNaam = Taal(3).PadRight(10) & " :"
        inpMoeder.LabelNaam = Taal(4).PadRight(10) & " :"
        '-- Help randvoorwaarden in orde maken ---------------------------------------
        Dim oHelp As New HelpProvider()
        oHelp.HelpNamespace = HelpBestand
        oHelp.SetHelpNavigator(Me, HelpNavigator.Topic)
        oHelp.SetHelpKeyword(Me, "html\kweek.htm")
    End Sub

    ''' <summary>
    ''' The order of these calls matters. Init needs the Taal strings from Taalzetter. VeldenOpNul
    ''' writes to 300 rows by 6 columns, and those cells exist only after InitGrid sets RowCount and
    ''' ColumnCount. ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Start()
        Taalzetter()
        Init()
        InitGrid()
        VeldenOpNul()
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Looks up kweek rows whose Nummer sorts after the typed text and lets the user pick one. Both
    ''' paths end in LeesKweek, so a cancelled search leaves a cleared form.
    ''' </summary>
    Private Sub OpzoekKweek()
        Dim cmd As String = ""
        Dim Keuze As Integer = -1
        ' The fields are cleared first. On a cancel, Nummer stays empty and LeesKweek("") only
        ' clears the form.
        RecordNummer = ""
        Nummer = ""
        ' Nummer is text, so the order is a string comparison. That matches numeric order only
        ' because inpNummer_Leave pads numbers to five characters, for example "00012" < "00105".
        cmd = "select recordnummer,Nummer,naam,vader,moeder from kweek where Nummer>'" & inpNummer.Tekst.Replace("'", "''") & "'order by Nummer"
        Dim dt As DataTable = Pedigree.Init.RunQuery(DataBestand, cmd, False, Nothing)

        ' -- hier een met de hand aangepaste opzoekform  -------------------------------
        ' dit is omdat we 2 condities op nrs moeten plaats hebben
        '--------------------------------------------------------------------------------

        With FrmOpzoeken
            ' FrmOpzoeken.Opzoek shows the table and returns the chosen row index in dt, or -1
            ' when nothing is chosen. The two code strings are layout settings passed through
            ' unchanged.
            Keuze = .Opzoek(dt, "", 1, "0005201010000000000000000000000000000000000000000000", "LLLLLLLLLLLRLLLLLLll", Taal(30))
        End With
        If Keuze <> -1 Then
            RecordNummer = dt.Rows(Keuze).Item("recordnummer")
            Nummer = dt.Rows(Keuze).Item("Nummer")
        End If
        dt = Nothing 'Geheugen vrijstellen

        LeesKweek(Nummer)
    End Sub

    ''' <summary>
    ''' Clears the form and fills it from the kweek row whose Nummer matches exactly. Returns True
    ''' only when that row exists. For an empty number it only clears the form and returns False.
    ''' </summary>
    Private Function LeesKweek(ByVal vNummer As String) As Boolean
        Dim _cmd As String
        Dim dt As DataTable
        Dim _ok As Boolean = False

        VeldenOpNul()
        If vNummer.Trim = "" Then
        Else
            _cmd = "select * from kweek where Nummer='" & vNummer.Replace("'", "''") & "' "  'Selectie van de kweek
            dt = Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)

            ' If several rows share the number, only the first is shown.
            If dt.Rows.Count > 0 Then
                RecordNummer = dt.Rows(0).Item("recordnummer").ToString          'recordnummer met g (ook gevonden)
                inpNummer.Tekst = dt.Rows(0).Item("Nummer").ToString             'Nummer met kweek
                inpNaam.Tekst = dt.Rows(0).Item("naam").ToString
                inpVader.Tekst = dt.Rows(0).Item("vader").ToString
                inpMoeder.Tekst = dt.Rows(0).Item("moeder").ToString
                inpTekst1.Tekst = dt.Rows(0).Item("tekst1").ToString
                inpTekst2.Tekst = dt.Rows(0).Item("tekst2").ToString
                inpTekst3.Tekst = dt.Rows(0).Item("tekst3").ToString
                inpTekst4.Tekst = dt.Rows(0).Item("tekst4").ToString
                _ok = True
            End If
            dt = Nothing

            ' The grid is filled only for a kweek that was found. The parent names are still
            ' looked up, and they come back empty because VeldenOpNul has cleared the parent
            ' fields.
            If _ok Then LeesKweekDetail(vNummer)
            lblVadernaam.Text = LeesNaamDuif(inpVader.Tekst)
            lblMoedernaam.Text = LeesNaamDuif(inpMoeder.Tekst)

            LeesKweek = _ok
        End If
    End Function
    ''' <summary>
    ''' Loads the offspring lines for a kweek into the grid, in key order. The grid row is the
    ''' position in that order, not the row number the line had when it was saved.
    ''' </summary>
    Private Function LeesKweekDetail(ByVal vNummer As String) As Boolean
        Dim _cmd As String
        Dim j As Short
        Dim dt As DataTable
        Dim _ok As Boolean = False

        '-- Initialiseren van de waarden -------------------------------------
        If vNummer.Trim = "" Then
        Else
            ' Clears the whole fixed grid so that no lines from the previous kweek remain.
            For j = 0 To 299
                For i As Short = 0 To 5
                    dg.Item(i, j).Value = ""
                Next
            Next

            ' Detail keys start with the five-character kweek number, so a prefix match on the
            ' first five characters selects this kweek's lines. See SchrijfKweekDetail for how the
            ' key is built.
            _cmd = "select * from kweekdetail where left(sleutel,5)='" & vNummer.Replace("'", "''") & "' order by sleutel"
            dt = Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)
            If dt.Rows.Count > 0 Then
                For j = 1 To dt.Rows.Count
                    dg.Item(0, j - 1).Value = dt.Rows(j - 1)("gekoppeld").ToString
                    dg.Item(1, j - 1).Value = dt.Rows(j - 1)("uitgepikt").ToString
                    dg.Item(2, j - 1).Value = dt.Rows(j - 1)("ringnummer").ToString
                    dg.Item(3, j - 1).Value = dt.Rows(j - 1)("geslacht").ToString
                    dg.Item(4, j - 1).Value = dt.Rows(j - 1)("kleur").ToString
                    dg.Item(5, j - 1).Value = dt.Rows(j - 1)("info").ToString
                    ' Turns the stored sex code back into a display letter. Code 0 or an empty
                    ' value shows the neutral letter, 1 shows M, and 2 shows the female letter. On
                    ' save, SchrijfKweekDetail turns M back into 1, V or F into 2, and anything
                    ' else into 0.
                    Select Case dt.Rows(j - 1)("geslacht").ToString.Trim
                        Case "0", ""
                            dg.Item(3, j - 1).Value = trimTaal("O\I", Pedigree.Init.Taalcode)
                        Case "1"
                            dg.Item(3, j - 1).Value = trimTaal("M\M", Pedigree.Init.Taalcode)
                        Case "2"
                            dg.Item(3, j - 1).Value = trimTaal("V\F", Pedigree.Init.Taalcode)
                    End Select
                Next
                _ok = True
            End If
            dt = Nothing

            LeesKweekDetail = _ok
        End If

    End Function
    ''' <summary>
    ''' Saves the form for record vRecordNummer. Without a record key nothing happens. An empty
    ''' number deletes the kweek row and clears the form. Otherwise it updates the header, rewrites
    ''' the detail lines, and optionally adds new pigeons.
    ''' </summary>
    Private Sub SchrijfKweek(ByVal vRecordNummer As String)
        Dim _cmd As String = ""
        If Trim(vRecordNummer) = "" Then Exit Sub

        If Trim(inpNummer.Tekst) = "" Then
            '-- Record verwijderen --
            Pedigree.Init.RunQuery(DataBestand, "Delete * from kweek where recordnummer = " & RecordNummer, False, Nothing)
            DisabledVelden()
            VeldenOpNul()
        Else
            '-- Record updaten --
            _cmd = "update kweek set "
            _cmd = _cmd & "Nummer='" & inpNummer.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "naam='" & inpNaam.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "vader='" & inpVader.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "moeder='" & inpMoeder.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "tekst1='" & inpTekst1.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "tekst2='" & inpTekst2.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "tekst3='" & inpTekst3.Tekst.Replace("'", "''") & "',"
            _cmd = _cmd & "tekst4='" & inpTekst4.Tekst.Replace("'", "''") & "' "
            ' The record key is placed in the statement without quotes, so it is compared as a
            ' number.
            _cmd = _cmd & "where recordnummer =" & vRecordNummer & " "
            Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)

            ' Runs after the header update, so the detail lines are keyed on the number just
            ' saved.
            SchrijfKweekDetail(inpNummer.Tekst)
            ' ParaBool(13) is a program setting. When it is on, each ring in the grid that is not
            ' yet in duiven gets a new row there.
            If ParaBool(13) Then SchrijfDuifNaarPedigree()
        End If

    End Sub
    ''' <summary>
    ''' Replaces all detail lines of kweek vNummer. It first deletes every existing line with that
    ''' number prefix, then inserts each grid row that has something filled in.
    ''' </summary>
    Private Sub SchrijfKweekDetail(ByVal vNummer As String)
        Dim i As Integer
        Dim _cmd As String = ""
        Dim _sleutel As String
        Dim _geslacht As String

        If Trim(vNummer) = "" Then Exit Sub

        Pedigree.Init.RunQuery(DataBestand, "Delete * from kweekdetail where left(sleutel,5)='" & vNummer.Replace("'", "''") & "' ", False, Nothing)

        For i = 0 To 299
            Dim gekoppeld As String = dg.Item(0, i).Value.ToString.Trim 'gekoppeld
            Dim uitgepikt As String = dg.Item(1, i).Value.ToString.Trim 'uitgepikt
            Dim ringnummer As String = dg.Item(2, i).Value.ToString.Trim 'ringnummer
            _geslacht = "0"
            ' A row is kept when at least one of gekoppeld, uitgepikt or ring is filled in. Rows
            ' with only sex, colour or info are dropped.
            If gekoppeld <> "" Or ringnummer <> "" Or uitgepikt <> "" Then 'alleen bewaren wat is ingevuld
                If dg.Item(3, i).Value.ToString.ToUpper = "M" Then _geslacht = "1"
                If dg.Item(3, i).Value.ToString.ToUpper = "V" Or dg.Item(3, i).Value.ToString.ToUpper = "F" Then _geslacht = "2"

                ' The key is the kweek number padded to 5 characters, followed by the last 3
                ' digits of 100000 + i. For example, number "00012" and row 7 give "00012" &
                ' Right(" 100007",3) = "00012007". The 3-digit suffix keeps rows 0 to 299 in grid
                ' order when they are read back.
                _sleutel = Microsoft.VisualBasic.Right("00000" & vNummer.Trim, 5) & Microsoft.VisualBasic.Right(Str(100000 + i), 3)
                _cmd = ""
                _cmd = _cmd & "INSERT INTO kweekdetail "
                _cmd = _cmd & "(sleutel,gekoppeld,uitgepikt,ringnummer,geslacht,kleur,info) "
                _cmd = _cmd & "VALUES("
                _cmd = _cmd & "'" & _sleutel & "'"
                _cmd = _cmd & ",'" & dg.Item(0, i).Value.ToString.Replace("'", "''") & "'"     'gekoppeld
                _cmd = _cmd & ",'" & dg.Item(1, i).Value.ToString.Replace("'", "''") & "'"     'uitgepikt
                _cmd = _cmd & ",'" & dg.Item(2, i).Value.ToString.Replace("'", "''") & "'"     'ringnummer
                _cmd = _cmd & ",'" & _geslacht & "'"     'geslacht
                _cmd = _cmd & ",'" & dg.Item(4, i).Value.ToString.Replace("'", "''") & "'"     'kleur
                _cmd = _cmd & ",'" & dg.Item(5, i).Value.ToString.Replace("'", "''") & "'"     'info
                _cmd = _cmd & ")"
                Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Reserves a kweek row for Creatie by inserting a row with the placeholder number 'Vrij'. It
    ''' then reads back its record key so that Opslaan can update that row.
    ''' </summary>
    Private Sub SchrijfNieuweKweek()
        Dim dt As DataTable
        Dim _cmd As String = ""
        _cmd = "insert into kweek (Nummer) values('Vrij')"
        Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)

        dt = Pedigree.Init.RunQuery(DataBestand, "select recordnummer,Nummer from kweek where Nummer = 'Vrij' order by recordnummer desc", False, Nothing)
        ' The highest row with the placeholder number supplies RecordNummer: a placeholder left by
        ' an earlier, unsaved entry has a lower one.
        RecordNummer = dt.Rows(0).Item("recordnummer").ToString
        dt = Nothing
    End Sub
    ''' <summary>
    ''' For each grid row with a ring number that is not yet in duiven, inserts a pigeon row with an
    ''' empty name, the row's sex code and colour, and this kweek's father and mother. Existing
    ''' duiven rows are left as they are.
    ''' </summary>
    Private Sub SchrijfDuifNaarPedigree()
        Dim i As Integer
        Dim _cmd As String = ""
        Dim dt As DataTable
        Dim aantalRecords As Integer
        Dim Ringnummer As String
        Dim _geslacht As String
        For i = 0 To 299

            '-- Nu de kweek opbouwen ---------------------
            Ringnummer = dg.Item(2, i).Value.ToString.Trim
            ' Rows without a ring number are skipped.
            If Ringnummer = "" Then GoTo NextI

            '-- Eerstr kijken of er geen vroegere versie is -----------------------
            dt = Pedigree.Init.RunQuery(DataBestand, "select * from duiven where ringnummer='" & Ringnummer.Replace("'", "''") & "' ", False, Nothing)
            aantalRecords = dt.Rows.Count
            dt = Nothing

            If aantalRecords = 0 Then
                ' The sex is stored as the code that SchrijfKweekDetail writes: M gives 1, V or F 2.
                _geslacht = "0"
                If dg.Item(3, i).Value.ToString.ToUpper = "M" Then _geslacht = "1"
                If dg.Item(3, i).Value.ToString.ToUpper = "V" Or dg.Item(3, i).Value.ToString.ToUpper = "F" Then _geslacht = "2"
                _cmd = ""
                _cmd = _cmd & "INSERT INTO duiven "
                _cmd = _cmd & "(ringnummer,naam,geslacht,kleur,vader,moeder) "
                _cmd = _cmd & "VALUES("
                _cmd = _cmd & "'" & dg.Item(2, i).Value.ToString.Replace("'", "''") & "'"     'ring
                _cmd = _cmd & ",''"     'naam
                _cmd = _cmd & ",'" & _geslacht & "'"     'geslacht
                _cmd = _cmd & ",'" & dg.Item(4, i).Value.ToString.Replace("'", "''") & "'"     'kleur
                _cmd = _cmd & ",'" & inpVader.Tekst.Replace("'", "''") & "'"     'Vader
                _cmd = _cmd & ",'" & inpMoeder.Tekst.Replace("'", "''") & "'"     'Moeder
                _cmd = _cmd & ")"
                Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)
            End If
' Jump target for skipped rows. Execution continues with the next i.
NextI:
        Next

    End Sub
    ''' <summary>
    ''' Unlocks the header fields, the parent lookups and the grid for editing, and highlights
    ''' Opslaan. DisabledVelden reverses every one of these settings.
    ''' </summary>
    Private Sub EnableVelden()
        inpNummer.TekstEnabled = True
        inpNaam.TekstEnabled = True
        inpVader.TekstEnabled = True
        inpMoeder.TekstEnabled = True
        inpTekst1.TekstEnabled = True
        inpTekst2.TekstEnabled = True
        inpTekst3.TekstEnabled = True
        inpTekst4.TekstEnabled = True

        btnOpslaan.BackColor = Color.LightBlue
        btnOpslaan.Enabled = True

        btnOpzoekVader.Enabled = True
        btnOpzoekMoeder.Enabled = True
        dg.Enabled = True
    End Sub
    Private Sub DisabledVelden()
        inpNummer.TekstEnabled = False
        inpNaam.TekstEnabled = False
        inpVader.TekstEnabled = False
        inpMoeder.TekstEnabled = False
        inpTekst1.TekstEnabled = False
        inpTekst2.TekstEnabled = False
        inpTekst3.TekstEnabled = False
        inpTekst4.TekstEnabled = False

        btnOpslaan.BackColor = Me.BackColor
        btnOpslaan.Enabled = False

        btnOpzoekVader.Enabled = False
        btnOpzoekMoeder.Enabled = False
        dg.Enabled = False
    End Sub
    ''' <summary>
    ''' Empties the grid and every header field, locks editing, and clears RecordNummer. The Nummer
    ''' field is left unchanged.
    ''' </summary>
    Private Sub VeldenOpNul()
        Dim i As Short
        Dim j As Short

        For j = 0 To 299
            For i = 0 To 5
                dg.Item(i, j).Value = ""
            Next
        Next

        DisabledVelden()
        RecordNummer = ""

        inpNummer.Tekst = ""
        inpNaam.Tekst = ""
        inpVader.Tekst = ""
        inpMoeder.Tekst = ""
        inpTekst1.Tekst = ""
        inpTekst2.Tekst = ""
        inpTekst3.Tekst = ""
        inpTekst4.Tekst = ""
        lblVadernaam.Text = ""
        lblMoedernaam.Text = ""
    End Sub

    ''' <summary>
    ''' True when a kweek row already has exactly this number. Used only to block duplicate numbers
    ''' during Creatie.
    ''' </summary>
    Private Function BestaatRecord(ByVal vZoek As String) As Boolean
        Dim _cmd As String
        Dim dt As DataTable
        BestaatRecord = False
        _cmd = "select * from kweek where Nummer ='" & vZoek.Replace("'", "''") & "'"
        dt = Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)
        If dt.Rows.Count > 0 Then BestaatRecord = True
        dt = Nothing
    End Function

    ''' <summary>
    ''' Moves to the next kweek in string order of Nummer. For example, from "00012" with rows
    ''' "00010" and "00015" it moves to "00015".
    ''' </summary>
    Private Sub btnVolgende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolgende.Click
        Dim _cmd As String
        Dim dt As DataTable
        Dim Keuze As Integer = -1
        Dim _zoek As String = inpNummer.Tekst

        _cmd = "select top 1 recordnummer,nummer,naam from kweek where nummer >'" & _zoek.Replace("'", "''") & "' order  by nummer"
        dt = Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)

        ' When no row follows, Nummer keeps its previous value and LeesKweek reads that record
        ' again.
        If dt.Rows.Count > 0 Then
            RecordNummer = dt.Rows(0).Item("recordnummer")
            Nummer = dt.Rows(0).Item("Nummer")
        End If

        dt = Nothing

        LeesKweek(Nummer)
    End Sub

    ''' <summary>
    ''' Mirror of btnVolgende: the nearest Nummer below the current one, found by sorting in
    ''' descending order and taking the first row.
    ''' </summary>
    Private Sub btnVorige_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVorige.Click
        Dim _cmd As String
        Dim dt As DataTable
        Dim Keuze As Integer = -1
        Dim _zoek As String = inpNummer.Tekst

        _cmd = "select top 1  recordnummer,Nummer,naam from kweek where Nummer <'" & _zoek.Replace("'", "''") & "' order by Nummer desc"
        dt = Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)

        If dt.Rows.Count > 0 Then
            RecordNummer = dt.Rows(0).Item("recordnummer")
            Nummer = dt.Rows(0).Item("Nummer")
        End If

        dt = Nothing

        LeesKweek(Nummer)
    End Sub

    ''' <summary>
    ''' When the number field loses focus, the number is normalized to five characters: "12" becomes
    ''' "00012", and "1234567" keeps its last five, "34567". This width is what the string ordering
    ''' and the five-character detail-key prefix depend on.
    ''' </summary>
    Private Sub inpNummer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles inpNummer.Leave
        If inpNummer.Tekst.Trim = "" Then Exit Sub
        inpNummer.Tekst = Microsoft.VisualBasic.Right("00000" & inpNummer.Tekst.Trim, 5)

        '-- eventueel opzoeken en visualiseren --
        If bolOpzoek = True Then LeesKweek(inpNummer.Tekst)

        'Bestaat de naam reeds
        If bolCreatie = True Then
            ' During Creatie an existing number is rejected. The field is cleared and gets focus
            ' again, so the user cannot save over another kweek's number this way.
            If BestaatRecord(inpNummer.Tekst) Then
                MsgBox(Taal(31), MsgBoxStyle.Information)
                inpNummer.Tekst = ""
                inpNummer.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enters search mode on a cleared form and opens the pick list straight away. Because
    ''' bolOpzoek stays True, typing a number later and leaving the field also loads it.
    ''' </summary>
    Private Sub btnOpzoeken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpzoeken.Click
        VeldenOpNul()
        inpNaam.Enabled = True
        inpNummer.Tekst = ""
        inpNaam.Tekst = ""
        bolOpzoek = True
        OpzoekKweek()
    End Sub
    ''' <summary>
    ''' VeldenOpNul must run before SchrijfNieuweKweek, because it clears RecordNummer and
    ''' SchrijfNieuweKweek then sets it to the new placeholder row.
    ''' </summary>
    Private Sub btnNieuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNieuw.Click
        bolOpzoek = False
        bolCreatie = True
        VeldenOpNul()

        SchrijfNieuweKweek()

        EnableVelden()
        inpNummer.Tekst = ""

        inpNummer.Focus()

        ' Closing the form and navigating are blocked until Opslaan re-enables these controls.
        btnEinde.Enabled = False
        panKnoppen.Enabled = False
        panKnoppenRechts.Enabled = False
        btnOpzoekNummer.Enabled = False
    End Sub
    ''' <summary>
    ''' Editing requires a loaded kweek. The number stays locked, so the header row and its detail
    ''' keys keep the same number.
    ''' </summary>
    Private Sub btnWijzigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWijzigen.Click
        bolOpzoek = False
        If inpNummer.Tekst.Trim = "" Then Exit Sub

        EnableVelden()
        inpNummer.TekstEnabled = False

        inpNaam.Focus()
        panKnoppenRechts.Enabled = False
        panKnoppen.Enabled = False
        btnEinde.Enabled = False
        dg.StartRijIndex = 1
        dg.StartKolIndex = 1

    End Sub
    ''' <summary>
    ''' The confirmation dialog defaults to No. On Yes, both the header row (by record key) and all
    ''' detail lines with this number prefix are deleted.
    ''' </summary>
    Private Sub btnVerwijderen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerwijderen.Click
        If inpNummer.Tekst.Trim = "" Then Exit Sub
        PlaySound(Soundcode.OPGEPAST)
        If MsgBox(Taal(32) & " : " & inpNummer.Tekst & " " & inpNaam.Tekst, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Pedigree.Init.RunQuery(DataBestand, "Delete * from kweek where recordnummer = " & RecordNummer, False, Nothing)
            Pedigree.Init.RunQuery(DataBestand, "Delete * from kweekdetail where left(sleutel,5) = '" & inpNummer.Tekst.Replace("'", "''") & "'", False, Nothing)
            DisabledVelden()
            VeldenOpNul()
        End If
    End Sub
    ''' <summary>
    ''' Saves, ends Creatie mode, locks the fields, and re-enables the controls that Creatie and
    ''' Wijzigen disabled.
    ''' </summary>
    Private Sub btnOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpslaan.Click

        SchrijfKweek(RecordNummer)
        bolCreatie = False
        DisabledVelden()

        btnEinde.Enabled = True
        panKnoppen.Enabled = True
        panKnoppenRechts.Enabled = True
        btnOpzoekNummer.Enabled = True
    End Sub
    ''' <summary>
    ''' The form is shown with ShowDialog, and WinForms does not dispose a dialog form when it
    ''' closes, so it is disposed here.
    ''' </summary>
    Private Sub FrmKweek_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Private Sub btnEinde_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEinde.Click
        Me.Close()
    End Sub
    Private Sub inpVader_Leave(sender As Object, e As EventArgs) Handles inpVader.Leave
        ' The father's ring goes through MaakRing, the same routine the grid uses for its ring
        ' column, before the name is looked up for the label.
        inpVader.Tekst = MaakRing(inpVader.Tekst)
        lblVadernaam.Text = LeesNaamDuif(inpVader.Tekst)
    End Sub
    Private Sub btnOpzoekVader_Click(sender As Object, e As EventArgs) Handles btnOpzoekVader.Click
        OpzoekVader()
    End Sub
    ''' <summary>
    ''' Offers pigeons with sex code 1 whose ring sorts after the typed text, and fills the father's
    ''' ring and name from the chosen row. A cancel leaves both fields unchanged.
    ''' </summary>
    Private Sub OpzoekVader()
        Dim Cmd As String
        Dim dt As DataTable
        Dim Keuze As Integer = -1

        Cmd = "select recordnummer,ringnummer,naam from duiven where geslacht='1' and ringnummer>'" & inpVader.Tekst.Replace("'", "''") & "' order by ringnummer"
        dt = Pedigree.Init.RunQuery(DataBestand, Cmd, False, Nothing)

        'Keuze
        With FrmOpzoeken
            Keuze = .Opzoek(dt, "", 1, "0012300100000000000000000000000000000000000000000", "LLLLLLLLLLLRLLLLLLll", Taal(35))
        End With
        If Keuze = -1 Then Exit Sub
        inpVader.Tekst = dt.Rows(Keuze).Item("ringnummer")
        lblVadernaam.Text = dt.Rows(Keuze).Item("naam")
        dt = Nothing

    End Sub
    Private Sub inpMoeder_Leave(sender As Object, e As EventArgs) Handles inpMoeder.Leave
        inpMoeder.Tekst = MaakRing(inpMoeder.Tekst)
        lblMoedernaam.Text = LeesNaamDuif(inpMoeder.Tekst)
    End Sub
    Private Sub btnOpzoekMoeder_Click(sender As Object, e As EventArgs) Handles btnOpzoekMoeder.Click
        OpzoekMoeder()
    End Sub
    ''' <summary>
    ''' Same as OpzoekVader, but for sex code 2, filling the mother's ring and name.
    ''' </summary>
    Private Sub OpzoekMoeder()
        Dim Cmd As String
        Dim dt As DataTable
        Dim Keuze As Integer = -1

        Cmd = "select recordnummer,ringnummer,naam from duiven where geslacht='2' and ringnummer>'" & inpMoeder.Tekst.Replace("'", "''") & "' order by ringnummer"
        dt = Pedigree.Init.RunQuery(DataBestand, Cmd, False, Nothing)

        'Keuze
        With FrmOpzoeken
            Keuze = .Opzoek(dt, "", 1, "0012300000000000000000000000000000000000000000000", "LLLLLLLLLLLRLLLLLLll", Taal(36))
        End With
        If Keuze = -1 Then Exit Sub
        inpMoeder.Tekst = dt.Rows(Keuze).Item("ringnummer")
        lblMoedernaam.Text = dt.Rows(Keuze).Item("naam")
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Returns the naam of the first duiven row with this ring. The result is empty for an empty
    ''' ring or when no row matches. The argument is passed ByRef but is not changed.
    ''' </summary>
    Private Function LeesNaamDuif(ByRef vRingnummer As String) As String
        Dim _cmd As String
        Dim dt As DataTable
        Dim _ok As Boolean = True
        LeesNaamDuif = ""

        If vRingnummer.Trim = "" Then
        Else
            '-- kijken of er al een verslag is --
            _cmd = "select * from duiven where ringnummer='" & vRingnummer.Replace("'", "''") & "'"
            dt = Pedigree.Init.RunQuery(DataBestand, _cmd, False, Nothing)

            If dt.Rows.Count > 0 Then LeesNaamDuif = dt.Rows(0).Item("naam")
            dt = Nothing

        End If
    End Function

    ''' <summary>
    ''' Applies MaakRing to the ring column (index 2) while a cell is being validated. The value is
    ''' written back and RefreshEdit shows it in the cell still being edited. Other columns are
    ''' written back unchanged.
    ''' </summary>
    Private Sub dg_dgCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs, ByVal Keycode As Short) Handles dg.dgCellValidating
        Dim Waarde As String = e.FormattedValue

        If e.ColumnIndex = 2 Then 'ringnummer
            Waarde = MaakRing(Waarde)
        End If

        dg.Item(e.ColumnIndex, e.RowIndex).Value = Waarde
        dg.RefreshEdit()

    End Sub
    ''' <summary>
    ''' Builds a fixed grid of 300 rows by 6 columns that the user cannot add to, delete from,
    ''' reorder or resize. Every loop in this form runs over rows 0 to 299 and columns 0 to 5 to
    ''' match. The Tag strings are per-column settings read by the grid's own init.
    ''' </summary>
    Private Sub InitGrid()
        With dg
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ScrollBars = ScrollBars.Vertical
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .RowCount = 300
            .Enabled = True
            .ColumnCount = 6

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .EditMode = DataGridViewEditMode.EditOnEnter
            .DefaultCellStyle.SelectionBackColor = Color.White
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .FitLaatsteKolom = True   'Is de breedte van de laatste kolom volledig
            .DefaultCellStyle.Font = New Font("courier new", 9)
            .BackgroundColor = Color.White
            .RaiseByBlanco = True

            .Columns.Item(0).Name = trimTaal("Gekoppeld\Accouplement", Pedigree.Init.Taalcode)
            .Columns.Item(0).Width = 100
            .Columns.Item(0).Tag = "008,l,D-"

            .Columns.Item(1).Name = trimTaal("Uitgepikt\D'Eclosion", Pedigree.Init.Taalcode)
            .Columns.Item(1).Width = 100
            .Columns.Item(1).Tag = "008,l,D-"

            .Columns.Item(2).Name = trimTaal("Ring\Bague", Pedigree.Init.Taalcode)
            .Columns.Item(2).Width = 100
            .Columns.Item(2).Tag = "012,l,A-"

            ' The sex column is 20 pixels wide and holds one letter, which is mapped to codes 0, 1
            ' and 2 on save and back on load.
            .Columns.Item(3).Name = trimTaal("G\S", Pedigree.Init.Taalcode)
            .Columns.Item(3).Width = 20
            .Columns.Item(3).Tag = "001,l," & trimTaal("MVOmvo\MFImfi", Pedigree.Init.Taalcode)

            .Columns.Item(4).Name = trimTaal("Kleur\Couleur", Pedigree.Init.Taalcode)
            .Columns.Item(4).Width = 120
            .Columns.Item(4).Tag = "015,l,A-"

            .Columns.Item(5).Name = trimTaal("Info\Info", Pedigree.Init.Taalcode)
            .Columns.Item(5).Width = 400
            .Columns.Item(5).Tag = "026,l,A-"

            .Enabled = True
            .init()
        End With

    End Sub

    ''' <summary>
    ''' Prints a one-page sheet to print preview: the licence line, the kweek number and name, the
    ''' parents, the four text lines, a column header, and the grid rows. Rows 1 to 13 hold the
    ''' fixed head and the grid starts at row 14.
    ''' </summary>
    Private Sub btnAfdruk_Click(sender As Object, e As EventArgs) Handles btnAfdruk.Click
        Dim Kol As Double
        Dim Rij As Double
        Dim FontGrote As Double
        Dim Tekst As String
        Dim Header As String
        Dim RijIndex As Integer
        Dim i As Integer
        Dim _geslacht As Short

        If inpNummer.Tekst.Trim = "" Then Exit Sub

        Printer.PrintAction = Drawing.Printing.PrintAction.PrintToPreview
        Printer.FontName = "Courier New"
        Printer.CurrentX = 0
        Printer.CurrentY = 0
        Printer.Orientation = Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants.vbPRORPortrait
        Printer.FontBold = True

        '-- Dit is het begin van de pagina (koppen enzo ) -----------------------------------------------------------
        Header = trimTaal("Gekoppeld    Uitgepikt  Ringnummer Geslacht   Kleur           Info                         \Accouplement D'Eclosion Bague      Sexe       Couleur         Info                      ", Pedigree.Init.Taalcode)
        ' Every dashed line is as long as the header text, so the separators match the width of
        ' the columns.
        LengteLijntje = CType(Header.Length, Short)
        Tekst = LicentieNaam.Trim & "   " & LicentieGemeente.Trim
        Rij = 1
        Kol = 2 : FontGrote = 12
        Printen(Tekst, Rij, Kol, FontGrote)

        Tekst = New String("-", LengteLijntje)
        Rij = 2 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        Tekst = inpNummer.Tekst & " " & inpNaam.Tekst.Trim
        Rij = 3 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        Tekst = trimTaal("Vader  : \Père :", Pedigree.Init.Taalcode) & inpVader.Tekst & "   " & lblVadernaam.Text
        Rij = 4 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        Tekst = trimTaal("Moeder : \Mère :", Pedigree.Init.Taalcode) & inpMoeder.Tekst & "   " & lblMoedernaam.Text
        Rij = 5 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        Tekst = New String("-", LengteLijntje)
        Rij = 6 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        Rij = 7 : Kol = 2 : FontGrote = 10
        Printen(inpTekst1.Tekst, Rij, Kol, FontGrote)

        Rij = 8 : Kol = 2 : FontGrote = 10
        Printen(inpTekst2.Tekst, Rij, Kol, FontGrote)

        Rij = 9 : Kol = 2 : FontGrote = 10
        Printen(inpTekst3.Tekst, Rij, Kol, FontGrote)

        Rij = 10 : Kol = 2 : FontGrote = 10
        Printen(inpTekst4.Tekst, Rij, Kol, FontGrote)

        Tekst = New String("-", LengteLijntje)
        Rij = 11 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        Rij = 12 : Kol = 2 : FontGrote = 10
        Printen(Header, Rij, Kol, FontGrote)

        Tekst = New String("-", LengteLijntje)
        Rij = 13 : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)

        '-- Het einde van de koppen van de pagina -------------------------------------------------------------
        RijIndex = 14
        For i = 0 To 299
            Tekst = ""
            ' Only rows with gekoppeld filled in are printed. Saving also keeps rows that have
            ' only uitgepikt or a ring.
            If dg.Item(0, i).Value.ToString.Trim <> "" Then
                ' The pad widths 13, 11, 11, 11, 16 and 27 match the spacing of the header
                ' columns. PadRight never truncates, so a longer value shifts the columns that
                ' follow it.
                Tekst = Tekst & dg.Item(0, i).Value.ToString.PadRight(13)
                Tekst = Tekst & dg.Item(1, i).Value.ToString.PadRight(11)
                Tekst = Tekst & dg.Item(2, i).Value.ToString.PadRight(11)
                ' The grid holds the sex letter; GeslachtsCode takes the code SchrijfKweekDetail stores.
                _geslacht = 0
                If dg.Item(3, i).Value.ToString.ToUpper = "M" Then _geslacht = 1
                If dg.Item(3, i).Value.ToString.ToUpper = "V" Or dg.Item(3, i).Value.ToString.ToUpper = "F" Then _geslacht = 2
                Tekst = Tekst & GeslachtsCode(_geslacht).ToString.PadRight(11)
                Tekst = Tekst & dg.Item(4, i).Value.ToString.PadRight(16)
                Tekst = Tekst & dg.Item(5, i).Value.ToString.PadRight(27)
                Rij = RijIndex : Kol = 2 : FontGrote = 10
                Printen(Tekst, Rij, Kol, FontGrote)
                ' RijIndex is an Integer, so 14 + 1.2 = 15.2 is stored as 15. Each printed row
                ' therefore moves down exactly one row.
                RijIndex = Rij : RijIndex += 1.2
            End If
        Next
        Tekst = New String("-", LengteLijntje)
        Rij = RijIndex : Kol = 2 : FontGrote = 10
        Printen(Tekst, Rij, Kol, FontGrote)
        RijIndex = Rij

        ' Ends the document, which opens the preview because PrintAction was set to
        ' PrintToPreview.
        Printer.EndDoc()
    End Sub

    ''' <summary>
    ''' Positions and prints one line. Row r maps to Y = r*180 - 180 and column c to X = c*100 -
    ''' 100, so row 1, column 2 prints at (100, 0) and row 2 at Y = 180. A value of 0 leaves that
    ''' coordinate where the previous Print left it.
    ''' </summary>
    Private Sub Printen(ByRef Tekst As String, ByRef Rij As Double, ByRef Kol As Double, ByRef Fontgrote As Double)

        Printer.FontSize = CType(Fontgrote, Single)
        If Rij <> 0 Then Printer.CurrentY = CType(Rij * 180 - 180, Single)
        If Kol <> 0 Then Printer.CurrentX = CType(Kol * 100 - 100, Single)
        Printer.Print(Tekst)
    End Sub

    ''' <summary>
    ''' Clicking the father's name hands his ring and mode 1 to FrmAfdrukPediPal.Start, with a wait
    ''' cursor while it runs. Nothing happens when no ring is filled in.
    ''' </summary>
    Private Sub lblVadernaam_Click(sender As Object, e As EventArgs) Handles lblVadernaam.Click
        Me.Cursor = Cursors.WaitCursor
        If inpVader.Tekst.Trim <> "" Then FrmAfdrukPediPal.Start(inpVader.Tekst, 1)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lblMoedernaam_Click(sender As Object, e As EventArgs) Handles lblMoedernaam.Click
        Me.Cursor = Cursors.WaitCursor
        If inpMoeder.Tekst.Trim <> "" Then FrmAfdrukPediPal.Start(inpMoeder.Tekst, 1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unlike btnOpzoeken, this does not clear the form or set bolOpzoek first. The search starts
    ''' from the number currently in the field.
    ''' </summary>
    Private Sub btnOpzoekNummer_Click(sender As Object, e As EventArgs) Handles btnOpzoekNummer.Click
        OpzoekKweek()
    End Sub
End Class
