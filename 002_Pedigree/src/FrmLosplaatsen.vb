''' <summary>
''' Maintains the rows of the losplaats table (naam, wgs1, wgs2, basis) in a modal dialog that Start
''' prepares and shows. A record is chosen from a lookup list, or stepped to alphabetically by naam,
''' and LeesLosplaats copies it into the inp controls. The field RecordNummer holds the key of the
''' current record and is shared by every read, update and delete. A new record is first inserted as
''' a placeholder row and then edited like an existing one. While editing, the navigation panel and
''' the close and list buttons stay disabled until Opslaan writes the row back and re-enables them.
''' </summary>
Public Class FrmLosplaatsen
    Dim RecordNummer As String
    Dim Taal(100) As String
    ''' <summary>
    ''' Each text is a Dutch\French pair, and trimTaal chooses between them with the current
    ''' language code. Taal slots 1 to 5 become the field labels in Init, slot 30 is the lookup
    ''' title and slot 32 is the delete prompt, so this must run before Init.
    ''' </summary>
    Private Sub Taalzetter()
        Me.Text = trimTaal("Losplaatsen\Lieux de lâcher", Pedigree.Init.Taalcode)
        btnOpzoeken.Text = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)
        btnNieuw.Text = trimTaal("Creatie\Création", Pedigree.Init.Taalcode)
        btnWijzigen.Text = trimTaal("Wijzigen\Modification", Pedigree.Init.Taalcode)
        btnVolgende.Text = trimTaal("Volgende\Suivant", Pedigree.Init.Taalcode)
        btnVorige.Text = trimTaal("Vorige\Précédent", Pedigree.Init.Taalcode)
        btnVerwijderen.Text = trimTaal("Verwijderen\Delete", Pedigree.Init.Taalcode)
        btnOpslaan.Text = trimTaal("Opslaan\Sauvgarder", Pedigree.Init.Taalcode)
        btnEinde.Text = trimTaal("Einde\Fin", Pedigree.Init.Taalcode)
        btnLijst.Text = trimTaal("Afdruk lijst\Impression Liste ", Pedigree.Init.Taalcode)
        'zetten van de velden
        Taal(1) = trimTaal("Nummer\Numéro", Pedigree.Init.Taalcode)
        Taal(2) = trimTaal("Naam\Nom.", Pedigree.Init.Taalcode)
        Taal(3) = trimTaal("Wgs 1\Wgs 1", Pedigree.Init.Taalcode)
        Taal(4) = trimTaal("Wgs 2\Wgs 2", Pedigree.Init.Taalcode)
        Taal(5) = trimTaal("Basis\Base", Pedigree.Init.Taalcode)
        Taal(30) = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)
        Taal(31) = trimTaal("Nummer staat reeds\Données exite déjà", Pedigree.Init.Taalcode)
        Taal(32) = trimTaal("Verwijderen\Delete", Pedigree.Init.Taalcode)
        'help
        DthokbeheerHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        DthokbeheerHelp.SetHelpKeyword(Me, "13")

    End Sub
    ''' <summary>
    ''' Blanks the captions that Taalzetter gave the three navigation buttons. Labels are padded to
    ''' 11 characters before " :" so the colons line up; for example, "Naam" gains 7 spaces to
    ''' become "Naam       :".
    ''' </summary>
    Private Sub Init()
        btnOpzoeken.Text = ""
        btnVolgende.Text = ""
        btnVorige.Text = ""

        inpNummer.LabelNaam = Taal(1).PadRight(11) & " :"
        inpNaam.LabelNaam = Taal(2).PadRight(11) & " :"
        inpWgs1.LabelNaam = Taal(3).PadRight(11) & " :"
        inpWgs2.LabelNaam = Taal(4).PadRight(11) & " :"
        inpBasis.LabelNaam = Taal(5).PadRight(11) & " :"

        Dim Hulp As New HelpProvider
        Hulp.HelpNamespace = HelpBestand
        Hulp.SetHelpNavigator(Me, HelpNavigator.Topic)
        Hulp.SetHelpKeyword(Me, "html\losplaatsen.htm")
    End Sub
    ''' <summary>
    ''' The order matters: Taal is filled before Init reads it, and VeldenOpNul runs before
    ''' ShowDialog so the dialog opens empty and locked.
    ''' </summary>
    Public Sub Start()
        Taalzetter()
        Init()
        VeldenOpNul()
        ShowDialog()
    End Sub
    ''' <summary>
    ''' RecordNummer is cleared first, so a cancelled lookup (Opzoek returns -1) leaves it empty.
    ''' LeesLosplaats then stops without querying. Otherwise the returned index selects a row of the
    ''' naam-sorted table.
    ''' </summary>
    Private Sub OpzoekLosplaats()
        Dim Query As String
        Dim Rij As Integer = -1

        RecordNummer = ""

        Query = "select recordnummer,naam from losplaats order by naam"
        Dim vRecordset As DataTable = Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)

        Rij = FrmOpzoeken.Opzoek(vRecordset, "", 1, "05300000000000000000000000000000000000000000000", "LLLLLLLLLLLRLLLLLLll", Taal(30))
        If Rij <> -1 Then
            RecordNummer = vRecordset.Rows(Rij)("recordnummer")
        End If
        vRecordset = Nothing

    End Sub
    ''' <summary>
    ''' An empty key returns False at once. The fields are cleared before the query, so a key that
    ''' is not found leaves the form blank and locked. Callers may pass the RecordNummer field
    ''' itself, because the ByVal copy keeps its value after VeldenOpNul empties the field.
    ''' </summary>
    Private Function LeesLosplaats(vRecordNummer As String) As Boolean
        Dim Aanwezig As Boolean = False

        If vRecordNummer.Trim = "" Then
            Exit Function
        End If

        VeldenOpNul()

        Dim Query As String
        Query = "select * " &
                "from losplaats where recordnummer=" & vRecordNummer
        Dim vRecordSet As DataTable = Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)
        If vRecordSet.Rows.Count > 0 Then
            RecordNummer = vRecordSet.Rows(0)("recordnummer").ToString
            inpNummer.Tekst = RecordNummer
            inpNaam.Tekst = vRecordSet.Rows(0)("naam").ToString
            inpWgs1.Tekst = vRecordSet.Rows(0)("wgs1").ToString
            inpWgs2.Tekst = vRecordSet.Rows(0)("wgs2").ToString
            inpBasis.Tekst = vRecordSet.Rows(0)("basis").ToString
            Aanwezig = True
        End If
        vRecordSet = Nothing

        LeesLosplaats = Aanwezig
    End Function
    ''' <summary>
    ''' An empty naam turns the save into a delete of the current record, and the form is then
    ''' cleared and locked. Any other naam updates all four columns.
    ''' </summary>
    Private Sub SchrijfLosplaats(vRecordNummer As String)
        Dim Query As String = ""

        If Trim(vRecordNummer) = "" Then
            Exit Sub
        End If

        If Trim(inpNaam.Tekst) = "" Then
            'losplaats verwijderen
            Query = "Delete * from losplaats where recordnummer = " & RecordNummer
            Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)
            DisabledVelden()
            VeldenOpNul()
            Exit Sub
        End If

        Query = "update losplaats set "
        Query = Query & "naam=?,"
        Query = Query & "wgs1=?,"
        Query = Query & "wgs2=?,"
        Query = Query & "basis=? "
        Query = Query & "where recordnummer =" & vRecordNummer & " "
        ' The values must stay in the same order as the ? markers: naam, wgs1, wgs2, basis.
        Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing, {inpNaam.Tekst, inpWgs1.Tekst, inpWgs2.Tekst, inpBasis.Tekst})

    End Sub
    ''' <summary>
    ''' The insert gives the record a key before anything is typed. If the user then saves with an
    ''' empty naam, SchrijfLosplaats deletes the placeholder again.
    ''' </summary>
    Private Sub SchrijfNieuweLosplaats()
        Dim Query As String = ""

        'schrijf nieuw record
        Query = "insert into losplaats " & _
                " (naam) values('Vrij')"
        Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)

        'lees recordnummer
        Dim lRecordset As DataTable = Pedigree.Init.RunQuery(DataBestand, "select recordnummer,naam from losplaats where naam = 'Vrij' order by recordnummer desc", False, Nothing)
        ' The new number is the highest with the placeholder name: a placeholder left by an
        ' earlier, unsaved entry has a lower one.
        RecordNummer = lRecordset.Rows(0)("recordnummer").ToString
        lRecordset = Nothing

    End Sub
    ''' <summary>
    ''' inpNummer is not enabled here, so the key stays read-only while editing. The highlighted
    ''' Opslaan button marks edit mode.
    ''' </summary>
    Private Sub EnableVelden()
        inpNaam.TekstEnabled = True
        inpWgs1.TekstEnabled = True
        inpWgs2.TekstEnabled = True
        inpBasis.TekstEnabled = True
        btnOpslaan.BackColor = Color.LightBlue
        btnOpslaan.Enabled = True

    End Sub
    Private Sub DisabledVelden()
        inpNummer.TekstEnabled = False
        inpNaam.TekstEnabled = False
        inpWgs1.TekstEnabled = False
        inpWgs2.TekstEnabled = False
        inpBasis.TekstEnabled = False
        btnOpslaan.BackColor = Me.BackColor
        btnOpslaan.Enabled = False
    End Sub
    ''' <summary>
    ''' Also resets RecordNummer, so later saves and deletes have no key until a record is read or
    ''' created.
    ''' </summary>
    Private Sub VeldenOpNul()
        DisabledVelden()
        RecordNummer = ""
        inpNummer.Tekst = ""
        inpNaam.Tekst = ""
        inpWgs1.Tekst = ""
        inpWgs2.Tekst = ""
        inpBasis.Tekst = ""
    End Sub

    ''' <summary>
    ''' Moves to the first naam alphabetically after the shown one, with quotes doubled for the SQL
    ''' literal. If there is none, RecordNummer is unchanged and the current record is simply read
    ''' again. From an empty form (naam ""), it finds the first naam.
    ''' </summary>
    Private Sub btnVolgende_Click(sender As Object, e As EventArgs) Handles btnVolgende.Click
        Dim Query As String

        Query = "select top 1 recordnummer,naam from losplaats where naam>'" & inpNaam.Tekst.Replace("'", "''") & "'order by naam"
        Dim vRecordset As DataTable = Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)
        If vRecordset.Rows.Count > 0 Then
            RecordNummer = vRecordset.Rows(0)("recordnummer")
        End If
        vRecordset = Nothing
        LeesLosplaats(RecordNummer)
    End Sub

    ''' <summary>
    ''' Mirror of Volgende, moving to the previous naam. From an empty form, naam &lt; '' matches
    ''' nothing and RecordNummer stays empty, so nothing is loaded.
    ''' </summary>
    Private Sub btnVorige_Click(sender As Object, e As EventArgs) Handles btnVorige.Click
        Dim Query As String

        Query = "select top 1  recordnummer,naam from losplaats where naam<'" & inpNaam.Tekst.Replace("'", "''") & "'order by naam desc"
        Dim vRecordset As DataTable = Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)
        If vRecordset.Rows.Count > 0 Then
            RecordNummer = vRecordset.Rows(0)("recordnummer")
        End If
        vRecordset = Nothing
        LeesLosplaats(RecordNummer)
    End Sub

    ''' <summary>
    ''' A record found here is only shown. Its fields stay disabled until Wijzigen is pressed.
    ''' </summary>
    Private Sub btnOpzoeken_Click(sender As Object, e As EventArgs) Handles btnOpzoeken.Click

        VeldenOpNul()
        inpNummer.Tekst = ""
        OpzoekLosplaats()
        If LeesLosplaats(RecordNummer) Then
            inpNummer.TekstEnabled = False
        End If


    End Sub

    ''' <summary>
    ''' Navigation, close and list are blocked until Opslaan, so the placeholder row is either
    ''' completed or, when saved with an empty naam, removed.
    ''' </summary>
    Private Sub btnNieuw_Click(sender As Object, e As EventArgs) Handles btnNieuw.Click
        panKnoppen.Enabled = False
        btnEinde.Enabled = False
        btnLijst.Enabled = False

        VeldenOpNul()

        SchrijfNieuweLosplaats()
        ' Shows the new key that SchrijfNieuweLosplaats left in RecordNummer.
        inpNummer.Tekst = RecordNummer
        EnableVelden()
        inpNaam.Focus()


    End Sub

    ''' <summary>
    ''' Only acts when a record is loaded. It locks navigation the same way Nieuw does.
    ''' </summary>
    Private Sub btnWijzigen_Click(sender As Object, e As EventArgs) Handles btnWijzigen.Click

        If inpNummer.Tekst.Trim <> "" Then
            panKnoppen.Enabled = False
            btnEinde.Enabled = False
            btnLijst.Enabled = False
            inpNummer.TekstEnabled = False
            EnableVelden()
            inpNaam.Focus()
        End If

    End Sub

    ''' <summary>
    ''' A warning sound plays and the prompt defaults to No (DefaultButton2). Yes deletes the row
    ''' whose key is in RecordNummer.
    ''' </summary>
    Private Sub btnVerwijderen_Click(sender As Object, e As EventArgs) Handles btnVerwijderen.Click
        If inpNummer.Tekst.Trim <> "" Then
            Pedigree.Init.PlaySound(Pedigree.Init.Soundcode.OPGEPAST)
            If MsgBox(Taal(32) & " : " & inpNaam.Tekst, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Dim Query As String
                'losplaats verwijderen
                Query = "Delete * from losplaats where recordnummer = " & RecordNummer
                Pedigree.Init.RunQuery(DataBestand, Query, False, Nothing)
                DisabledVelden()
                VeldenOpNul()
                inpNummer.Tekst = ""
            End If
        End If


    End Sub

    ''' <summary>
    ''' Writes only when a key is shown. In every case it relocks the fields and re-enables the
    ''' buttons that Nieuw or Wijzigen disabled.
    ''' </summary>
    Private Sub btnOpslaan_Click(sender As Object, e As EventArgs) Handles btnOpslaan.Click
        'schrijf de data
        If inpNummer.Tekst.Trim <> "" Then
            SchrijfLosplaats(RecordNummer)
        End If

        DisabledVelden()
        btnEinde.Enabled = True
        btnLijst.Enabled = True
        panKnoppen.Enabled = True

    End Sub

    Private Sub btnLijst_Click(sender As Object, e As EventArgs) Handles btnLijst.Click
        ' Hands the data file and the table name to the shared list form.
        FrmLijsten.Start(DataBestand, "losplaats", "")
    End Sub

    Private Sub FrmLosplaatsen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the form and its controls once it has closed.
        Me.Dispose()
    End Sub

    Private Sub btnEinde_Click_1(sender As Object, e As EventArgs) Handles btnEinde.Click
        Me.Close()
    End Sub
End Class
