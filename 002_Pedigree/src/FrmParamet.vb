' Shows and edits the single parameter row (nummer '1') of the pedigree database: licence data,
' eight numeric settings, twenty on/off options, eight free texts and five photo slots, plus two
' box colours kept in My.Settings. On load the captions are set, LeesParameters copies the row
' into the shared InitPedigree fields, and initParameters fills the controls from those fields.
' Edits stay in the controls, except language, font choice and photos, which go straight into
' InitPedigree. SchrijfParameters builds one UPDATE from the controls and those fields and runs
' only when Einde is clicked, while the colour lists are owner-drawn using one brightness formula
' both to filter colours and to pick a readable text colour.
Imports System.IO
Imports System.Drawing.Text

Public Class FrmParamet
    Dim Taal(100) As String
    Dim VersieUpdate As String = 0
    ''' <summary>
    ''' Holds the national number as loaded, so inpNationaalnummer_Leave can tell an edit from the
    ''' stored value; an empty string turns that check off.
    ''' </summary>
    Dim OudeLicentieNummer As String = ""

    ''' <summary>
    ''' Sets every caption by passing a pair of texts separated by a backslash, together with
    ''' Pedigree.Init.Taalcode, to trimTaal. It runs before LeesParameters, so these captions follow
    ''' the code in effect when the form opens. It also links the form to help topic 18 of the
    ''' shared DthokbeheerHelp provider.
    ''' </summary>
    Private Sub Taalzetter()

        Me.Text = InitPedigree.trimTaal("Parameters\Paramètres", Pedigree.Init.Taalcode)
        Me.btnEinde.Text = InitPedigree.trimTaal("Einde\Fin", Pedigree.Init.Taalcode)
        Me.btnLicentieOK.Text = InitPedigree.trimTaal("Controle\Contrôle", Pedigree.Init.Taalcode)

        Me.inpLicentienaam.LabelNaam = InitPedigree.trimTaal("Naam           :\Nom            :", Pedigree.Init.Taalcode)
        Me.inpLicentieadres.LabelNaam = InitPedigree.trimTaal("Adres          :\Adresse        :", Pedigree.Init.Taalcode)
        Me.inpLicentiegemeente.LabelNaam = InitPedigree.trimTaal("Gemeente       :\Localité       :", Pedigree.Init.Taalcode)
        Me.inpLicentieTelefoon.LabelNaam = InitPedigree.trimTaal("Telefoon       :\Téléphone      :", Pedigree.Init.Taalcode)
        Me.inpNationaalnummer.LabelNaam = InitPedigree.trimTaal("Nationaalnummer:\Numéro national:", Pedigree.Init.Taalcode)
        Me.inpLicentieEmailadres.LabelNaam = InitPedigree.trimTaal("Emailadres     :\Email          :", Pedigree.Init.Taalcode)
        Me.inpLicentiecode.LabelNaam = InitPedigree.trimTaal("Licentiecode   :\Licence        :", Pedigree.Init.Taalcode)

        ' Tab captions are set by index, so reordering the tabs in the designer changes which
        ' caption lands on which page.
        Me.TabControl1.TabPages(0).Text = InitPedigree.trimTaal("Licentie\Licence", Pedigree.Init.Taalcode)
        Me.TabControl1.TabPages(1).Text = InitPedigree.trimTaal("Parameters\Paramètres", Pedigree.Init.Taalcode)
        Me.TabControl1.TabPages(2).Text = InitPedigree.trimTaal("Vrije tekst\Texte libre", Pedigree.Init.Taalcode)
        Me.TabControl1.TabPages(3).Text = InitPedigree.trimTaal("Fotos pedigree\Photos du pedigree", Pedigree.Init.Taalcode)

        Me.GroupBox1.Text = InitPedigree.trimTaal("Foto opstartscherm\Photo ecran", Pedigree.Init.Taalcode)
        Me.btnWis1.Text = InitPedigree.trimTaal("Wis\Effacer", Pedigree.Init.Taalcode)
        Me.btnOpen1.Text = InitPedigree.trimTaal("Open\Ouvert", Pedigree.Init.Taalcode)

        Me.GroupBox2.Text = InitPedigree.trimTaal("Vaste foto bovenaan/Voordruk\Photo fixe/Voordruk", Pedigree.Init.Taalcode)
        Me.btnWis2.Text = InitPedigree.trimTaal("Wis\Effacer", Pedigree.Init.Taalcode)
        Me.btnOpen2.Text = InitPedigree.trimTaal("Open\Ouvert", Pedigree.Init.Taalcode)

        Me.GroupBox3.Text = InitPedigree.trimTaal("Foto onderaan links\Photo à gauche", Pedigree.Init.Taalcode)
        Me.btnWis3.Text = InitPedigree.trimTaal("Wis\Effacer", Pedigree.Init.Taalcode)
        Me.btnOpen3.Text = InitPedigree.trimTaal("Open\Ouvert", Pedigree.Init.Taalcode)

        Me.GroupBox4.Text = InitPedigree.trimTaal("Foto onderaan midden\Photo centre", Pedigree.Init.Taalcode)
        Me.btnWis4.Text = InitPedigree.trimTaal("Wis\Effacer", Pedigree.Init.Taalcode)
        Me.btnOpen4.Text = InitPedigree.trimTaal("Open\Ouvert", Pedigree.Init.Taalcode)

        Me.GroupBox5.Text = InitPedigree.trimTaal("Foto onderaan rechts\Photo à droite", Pedigree.Init.Taalcode)
        Me.btnWis5.Text = InitPedigree.trimTaal("Wis\Effacer", Pedigree.Init.Taalcode)
        Me.btnOpen5.Text = InitPedigree.trimTaal("Open\Ouvert", Pedigree.Init.Taalcode)

        Me.GroupBox7.Text = InitPedigree.trimTaal("Boxkleur mannelijk\Couleur cases masculin", Pedigree.Init.Taalcode)
        Me.GroupBox8.Text = InitPedigree.trimTaal("Boxkleur vrouwelijk\Couleur cases féminin", Pedigree.Init.Taalcode)


        InitPedigree.DthokbeheerHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        InitPedigree.DthokbeheerHelp.SetHelpKeyword(Me, 18)
    End Sub

    ''' <summary>
    ''' Attaches a second, local HelpProvider to the same form, pointing at HelpBestand and the page
    ''' html\lijsten.htm, next to the DthokbeheerHelp link that Taalzetter registers.
    ''' </summary>
    Private Sub Init()
        Dim hulpProvider = New System.Windows.Forms.HelpProvider

        hulpProvider.HelpNamespace = InitPedigree.HelpBestand
        hulpProvider.SetHelpNavigator(Me, HelpNavigator.Topic)
        hulpProvider.SetHelpKeyword(Me, "html\lijsten.htm")
    End Sub

    ''' <summary>
    ''' Order matters: initParameters reads the InitPedigree values that LeesParameters loads, and
    ''' the grid labels it builds use the language code LeesParameters has just set, whereas
    ''' Taalzetter's captions were set before that.
    ''' </summary>
    Private Sub FrmParamet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Taalzetter()
        Me.Init()
        Me.LeesParameters()
        Me.initParameters()
    End Sub

    ''' <summary>
    ''' Disposes the form as soon as it has closed, so a new instance is needed each time it is
    ''' shown.
    ''' </summary>
    Private Sub FrmParamet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Builds one UPDATE for the row with nummer '1' from the controls and the InitPedigree fields,
    ''' then runs it through RunQuery. Text values have each single quote doubled so they stay
    ''' inside their SQL literal, for example l'oeil becomes l''oeil. Every fragment ends in a comma
    ''' except foto5, which must stay last because the WHERE clause follows it.
    ''' </summary>
    Private Sub SchrijfParameters()
        Dim kolom As String
        Dim sqlquery As String

        sqlquery = "update parameter set "
        ' The licence columns are included only when the typed name and code pass IsLicentieOK;
        ' otherwise a message is shown, those seven columns are left out, and the rest of the row
        ' is still written.
        If InitPedigree.IsLicentieOK(Me.inpLicentienaam.Tekst, Me.inpLicentiecode.Tekst) Then
            sqlquery = sqlquery & "naam='" & Me.inpLicentienaam.Tekst.Replace("'", "''") & "',"
            sqlquery = sqlquery & "adres='" & Me.inpLicentieadres.Tekst.Replace("'", "''") & "',"
            sqlquery = sqlquery & "gemeente='" & Me.inpLicentiegemeente.Tekst.Replace("'", "''") & "',"
            sqlquery = sqlquery & "telefoon='" & Me.inpLicentieTelefoon.Tekst.Replace("'", "''") & "',"
            sqlquery = sqlquery & "nationaalnummer='" & Me.inpNationaalnummer.Tekst.Replace("'", "''") & "',"
            sqlquery = sqlquery & "emailadres='" & Me.inpLicentieEmailadres.Tekst.Replace("'", "''") & "',"
            sqlquery = sqlquery & "licentie='" & Me.inpLicentiecode.Tekst.Replace("'", "''") & "',"
        Else
            MsgBox("Licentiecode niet goed.", MsgBoxStyle.Critical)
        End If
        ' The language letter comes from InitPedigree.LicentieTaal, which the three radio buttons
        ' set.
        sqlquery = sqlquery & "taal='" & InitPedigree.LicentieTaal & "',"
        For i As Integer = 0 To 7
            ' Str(101 + i) gives a string with a leading space such as " 101", and Right(..., 2)
            ' keeps "01", so grid rows 0 to 7 map to columns paramet01 to paramet08.
            kolom = "paramet" & Microsoft.VisualBasic.Right(Str(101 + i), 2)
            sqlquery = sqlquery & kolom & "='" & Replace(CStr(DG1.Item(1, i).Value), "'", "''") & "',"
        Next
        '*** beide vaste waardes
        sqlquery = sqlquery & "paramet09='" & InitPedigree.Paramet(9) & "',"
        ' paramet09 holds the font choice, one more than the cmbLettertype index, and paramet10 is
        ' written back as LeesParameters read it, since no control on this form edits it.
        sqlquery = sqlquery & "paramet10='" & InitPedigree.Paramet(10) & "',"

        'paramet
        For i As Integer = 0 To 19
            ' Options go in unquoted: a Boolean concatenates as True or False, so parabool01 to
            ' parabool20 receive those words from Dg2 rows 0 to 19.
            kolom = "parabool" & Microsoft.VisualBasic.Right(Str(101 + i), 2)
            sqlquery = sqlquery & kolom & "=" & Dg2.Item(1, i).Value & ", "
        Next
        'tekstonder paramet
        sqlquery = sqlquery & "tekst01='" & Me.inpTekstonder01.Tekst.Replace("'", "''") & "',"
        ' Only tekst01 to tekst08 are written from the eight fields, while LeesParameters reads
        ' tekst01 to tekst10; tekst09 and tekst10 keep whatever the table already holds.
        sqlquery = sqlquery & "tekst02='" & Me.inpTekstonder02.Tekst.Replace("'", "''") & "',"
        sqlquery = sqlquery & "tekst03='" & Me.inpTekstonder03.Tekst.Replace("'", "''") & "',"
        sqlquery = sqlquery & "tekst04='" & Me.inpTekstonder04.Tekst.Replace("'", "''") & "',"
        sqlquery = sqlquery & "tekst05='" & Me.inpTekstonder05.Tekst.Replace("'", "''") & "',"
        sqlquery = sqlquery & "tekst06='" & Me.inpTekstonder06.Tekst.Replace("'", "''") & "',"
        sqlquery = sqlquery & "tekst07='" & Me.inpTekstonder07.Tekst.Replace("'", "''") & "',"
        sqlquery = sqlquery & "tekst08='" & Me.inpTekstonder08.Tekst.Replace("'", "''") & "',"

        'foto's pedigree
        sqlquery = sqlquery & "foto1='" & System.IO.Path.GetFileName(InitPedigree.FotoPedigree(1).Replace("'", "''")) & "',"
        ' Only the file name is stored, for example PatFotos & "duif.jpg" is saved as duif.jpg,
        ' and LeesParameters puts PatFotos back in front when reading. A cleared slot holds an
        ' empty string and is saved as ''.
        sqlquery = sqlquery & "foto2='" & System.IO.Path.GetFileName(InitPedigree.FotoPedigree(2).Replace("'", "''")) & "',"
        sqlquery = sqlquery & "foto3='" & System.IO.Path.GetFileName(InitPedigree.FotoPedigree(3).Replace("'", "''")) & "',"
        sqlquery = sqlquery & "foto4='" & System.IO.Path.GetFileName(InitPedigree.FotoPedigree(4).Replace("'", "''")) & "',"
        sqlquery = sqlquery & "foto5='" & System.IO.Path.GetFileName(InitPedigree.FotoPedigree(5).Replace("'", "''")) & "' "

        ' Only the row with nummer '1' is updated; if that row does not exist the statement
        ' changes nothing.
        sqlquery = sqlquery & "where nummer ='1' "
        Pedigree.Init.RunQuery(InitPedigree.DataBestand, sqlquery, False, Nothing)
    End Sub

    ''' <summary>
    ''' Copies the parameter row into the shared InitPedigree fields and sets Pedigree.Init.Taalcode
    ''' from its taal column. It is public, and when no row is found every InitPedigree field keeps
    ''' its earlier value.
    ''' </summary>
    Public Sub LeesParameters()
        Dim kolom As String
        Dim tekst As String
        Dim foto1 As String
        Dim jj As Short
        Dim sqlquery As String
        Dim rs As DataTable

        sqlquery = "select * from parameter where nummer='1'"
        rs = Pedigree.Init.RunQuery(InitPedigree.DataBestand, sqlquery, False, Nothing)

        If rs.Rows.Count > 0 Then
            InitPedigree.LicentieNaam = rs.Rows(0).Item("naam")
            InitPedigree.LicentieAdres = rs.Rows(0).Item("adres")
            InitPedigree.LicentieGemeente = rs.Rows(0).Item("gemeente")
            InitPedigree.LicentieTelefoon = rs.Rows(0).Item("telefoon")
            InitPedigree.LicentieNationaalNummer = rs.Rows(0).Item("nationaalnummer")
            InitPedigree.LicentieEmailadres = rs.Rows(0).Item("emailadres")
            InitPedigree.LicentieLicentie = rs.Rows(0).Item("licentie")
            InitPedigree.LicentieTaal = rs.Rows(0).Item("taal")
            ' A failure while reading versie, such as a missing column, falls back to version "1".
            Try
                InitPedigree.LicentieVersie = rs.Rows(0).Item("versie")

            Catch ex As Exception
                InitPedigree.LicentieVersie = "1"
            End Try
            Pedigree.Init.Taalcode = InitPedigree.LicentieTaal
            'params
            For jj = 1 To 10
                ' Same naming as when writing: jj = 3 gives Str(103) = " 103", Right 2 = "03", so
                ' the column is paramet03. Val turns the stored text into a number and gives 0 for
                ' text that does not start with digits.
                kolom = "paramet" & Microsoft.VisualBasic.Right(Str(100 + jj), 2)
                InitPedigree.Paramet(jj) = Val(rs.Rows(0).Item(kolom))
            Next
            For jj = 1 To 20
                kolom = "parabool" & Microsoft.VisualBasic.Right(Str(100 + jj), 2)
                ' Assigned as read, so each parabool column must hold a value that converts to
                ' Boolean.
                InitPedigree.ParaBool(jj) = rs.Rows(0).Item(kolom)
            Next
            For jj = 1 To 10
                tekst = "tekst" & Microsoft.VisualBasic.Right(Str(100 + jj), 2)
                InitPedigree.TekstPedigree(jj) = rs.Rows(0).Item(tekst)
            Next
            For jj = 1 To 5
                ' Here Right keeps one character, so jj = 2 gives column foto2 and, in the loop
                ' below, vrij2.
                foto1 = "foto" & Microsoft.VisualBasic.Right(Str(100 + jj), 1)
                InitPedigree.FotoPedigree(jj) = rs.Rows(0).Item(foto1).ToString
                If InitPedigree.FotoPedigree(jj).Trim <> " " Then
                    ' Only the file-name part of the stored value is kept and joined to PatFotos,
                    ' so the slot holds a full path inside the photo folder.
                    InitPedigree.FotoPedigree(jj) = InitPedigree.PatFotos & System.IO.Path.GetFileName(InitPedigree.FotoPedigree(jj))
                End If
            Next
            For jj = 1 To 5
                tekst = "vrij" & Microsoft.VisualBasic.Right(Str(100 + jj), 1)
                InitPedigree.ParametVrij(jj) = rs.Rows(0).Item(tekst)
            Next
        End If
        rs = Nothing
        ' Checks the stored name and code; the returned value is not used here.
        InitPedigree.IsLicentieOK(InitPedigree.LicentieNaam, InitPedigree.LicentieLicentie)
    End Sub

    ''' <summary>
    ''' Clicking the option column flips its Boolean, for example False becomes True; clicks in the
    ''' label column change nothing.
    ''' </summary>
    Private Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dg2.CellClick
        If e.ColumnIndex = 1 Then Dg2.Item(1, e.RowIndex).Value = (Not (Dg2.Item(1, e.RowIndex).Value))
    End Sub

    ''' <summary>
    ''' Fills the controls from InitPedigree. The grids are built first so their rows exist before
    ''' values are placed in them.
    ''' </summary>
    Private Sub initParameters()

        InitGrid1()
        InitGrid2()


        Me.inpLicentienaam.Tekst = InitPedigree.LicentieNaam
        Me.inpLicentieadres.Tekst = InitPedigree.LicentieAdres
        Me.inpLicentiegemeente.Tekst = InitPedigree.LicentieGemeente
        Me.inpLicentieTelefoon.Tekst = InitPedigree.LicentieTelefoon
        Me.inpNationaalnummer.Tekst = InitPedigree.LicentieNationaalNummer
        ' Remembered so inpNationaalnummer_Leave can compare later edits with the loaded number.
        OudeLicentieNummer = InitPedigree.LicentieNationaalNummer
        Me.inpLicentiecode.Tekst = InitPedigree.LicentieLicentie
        Me.inpLicentieEmailadres.Tekst = InitPedigree.LicentieEmailadres
        ' Checking a button raises its CheckedChanged, which writes the same letter back; a code
        ' other than N, F or E leaves all three unchecked.
        If InitPedigree.LicentieTaal = "N" Then Me.RadioButton1.Checked = True
        If InitPedigree.LicentieTaal = "F" Then Me.RadioButton2.Checked = True
        If InitPedigree.LicentieTaal = "E" Then Me.RadioButton3.Checked = True

        Dim iRow As Short

        'stukkensteller
        For iRow = 1 To 8
            ' Row iRow - 1 shows Paramet(iRow), the same offset SchrijfParameters uses when it
            ' writes paramet01 to paramet08.
            Me.DG1.Item(1, iRow - 1).Value = InitPedigree.Paramet(iRow)
        Next iRow

        'overige parameters
        For iRow = 1 To 20
            Me.Dg2.Item(1, iRow - 1).Value = InitPedigree.ParaBool(iRow)
        Next iRow

        ' Paramet(9) is one-based: a value of 3 selects index 2. Setting the index raises
        ' cmbLettertype_SelectedIndexChanged_1, which stores index + 1, the same value, back.
        Me.cmbLettertype.SelectedIndex = CInt(Val(InitPedigree.Paramet(9)) - 1)

        'Vrije tekstvelden
        Me.inpTekstonder01.Tekst = InitPedigree.TekstPedigree(1)
        Me.inpTekstonder02.Tekst = InitPedigree.TekstPedigree(2)
        Me.inpTekstonder03.Tekst = InitPedigree.TekstPedigree(3)
        Me.inpTekstonder04.Tekst = InitPedigree.TekstPedigree(4)
        Me.inpTekstonder05.Tekst = InitPedigree.TekstPedigree(5)
        Me.inpTekstonder06.Tekst = InitPedigree.TekstPedigree(6)
        Me.inpTekstonder07.Tekst = InitPedigree.TekstPedigree(7)
        Me.inpTekstonder08.Tekst = InitPedigree.TekstPedigree(8)

        'Foto's
        If File.Exists(InitPedigree.FotoPedigree(1)) Then
            Me.PictureBox1.Load(InitPedigree.FotoPedigree(1))
        Else
            InitPedigree.FotoPedigree(1) = ""
        End If
        ' As for slot 1, a slot whose file exists is shown, and a slot whose file is missing is
        ' cleared, so SchrijfParameters later saves an empty name for it.
        If File.Exists(InitPedigree.FotoPedigree(2)) Then
            Me.PictureBox2.Load(InitPedigree.FotoPedigree(2))
        Else
            InitPedigree.FotoPedigree(2) = ""
        End If
        If File.Exists(InitPedigree.FotoPedigree(3)) Then
            Me.PictureBox3.Load(InitPedigree.FotoPedigree(3))
        Else
            InitPedigree.FotoPedigree(3) = ""
        End If
        If File.Exists(InitPedigree.FotoPedigree(4)) Then
            Me.PictureBox4.Load(InitPedigree.FotoPedigree(4))
        Else
            InitPedigree.FotoPedigree(4) = ""
        End If
        If File.Exists(InitPedigree.FotoPedigree(5)) Then
            Me.PictureBox5.Load(InitPedigree.FotoPedigree(5))
        Else
            InitPedigree.FotoPedigree(5) = ""
        End If
        '*** Laden kleuren bakken
        LaadComboBoxKleurenPrestatieBoxen(Me.cmbBoxkleurMannelijk)
        ' Both lists are filled before their Text is set, so a saved colour name can match an
        ' item.
        LaadComboBoxKleurenPrestatieBoxen(Me.cmbboxkleurVrouwelijk)

        ' From here to the end of the method a failing statement is skipped and the next one runs,
        ' so a bad stored colour does not stop the form from loading.
        On Error Resume Next
        Me.cmbBoxkleurMannelijk.Text = My.Settings.BoxkleurMannelijk
        ' The Nothing entry means no colour, so the group box keeps its own background; any other
        ' name is applied with Color.FromName.
        If My.Settings.BoxkleurMannelijk.Trim <> "Nothing" Then
            Me.GroupBox7.BackColor = Color.FromName(My.Settings.BoxkleurMannelijk)
        End If

        Me.cmbboxkleurVrouwelijk.Text = My.Settings.BoxkleurVrouwelijk
        If My.Settings.BoxkleurVrouwelijk.Trim <> "Nothing" Then
            Me.GroupBox8.BackColor = Color.FromName(My.Settings.BoxkleurVrouwelijk)
        End If

    End Sub

    ''' <summary>
    ''' Stores the choice in My.Settings and saves it at once, whether or not Einde is clicked
    ''' later. The box is first reset to the Window system colour so that choosing Nothing removes
    ''' an earlier colour.
    ''' </summary>
    Private Sub cmbBoxkleurMannelijk_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBoxkleurMannelijk.SelectedIndexChanged
        On Error Resume Next
        My.Settings.BoxkleurMannelijk = cmbBoxkleurMannelijk.Text
        Me.GroupBox7.BackColor = Color.FromName("Window")
        If My.Settings.BoxkleurMannelijk.Trim <> "Nothing" Then
            Me.GroupBox7.BackColor = Color.FromName(cmbBoxkleurMannelijk.Text)
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Same steps as for the male list, applied to the female box colour and GroupBox8.
    ''' </summary>
    Private Sub cmbboxkleurVrouwelijk_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbboxkleurVrouwelijk.SelectedIndexChanged
        On Error Resume Next
        My.Settings.BoxkleurVrouwelijk = cmbboxkleurVrouwelijk.Text
        Me.GroupBox8.BackColor = Color.FromName("Window")
        If My.Settings.BoxkleurVrouwelijk.Trim <> "Nothing" Then
            Me.GroupBox8.BackColor = Color.FromName(cmbboxkleurVrouwelijk.Text)
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Keeps Paramet(9) one more than the index, for example the third font (index 2) gives 3,
    ''' which SchrijfParameters writes as paramet09.
    ''' </summary>
    Private Sub cmbLettertype_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbLettertype.SelectedIndexChanged
        InitPedigree.Paramet(9) = cmbLettertype.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Builds the eight-row numeric grid: column 0 holds the read-only label and column 1 the
    ''' value. Row i stands for Paramet(i + 1); rows 3, 5, 6 and 7 get no specific label and stay
    ''' captioned Vrij.
    ''' </summary>
    Private Sub InitGrid1()

        With Me.DG1
            .AllowUserToAddRows = False : .AllowUserToDeleteRows = False
            .ScrollBars = ScrollBars.Vertical
            .AllowUserToOrderColumns = False : .AllowUserToResizeColumns = False : .AllowUserToResizeRows = False
            .RowCount = 8 : .Enabled = True : .ColumnCount = 2
            .RowHeadersVisible = False : .ColumnHeadersVisible = False
            .EditMode = DataGridViewEditMode.EditOnEnter
            .Columns(0).Width = 500 : .Columns(0).Frozen = True : .Columns(0).ReadOnly = True
            .Columns(1).Width = 30 : .Columns(1).FillWeight = 3
        End With


        Dim irow As Short
        For irow = 0 To 7
            Me.DG1.Item(0, irow).Value = InitPedigree.trimTaal("Vrij\Libre", Pedigree.Init.Taalcode)
            Me.DG1.Item(1, irow).Value = ""
        Next
        Me.DG1.Item(0, 0).Value = InitPedigree.trimTaal("Pedigree Aantal blancolijnen bovenaan\Nombre de ligne blanche avant imprimer pedigree", Pedigree.Init.Taalcode)
        Me.DG1.Item(0, 1).Value = InitPedigree.trimTaal("Pedigree Aantal generaties (3-4)\Nombre de génération pedigree (3/4)", Pedigree.Init.Taalcode)
        Me.DG1.Item(0, 2).Value = InitPedigree.trimTaal("Pedigree intrekking (0-9)\Réduction impression pedigree (0/9)", Pedigree.Init.Taalcode)
        Me.DG1.Item(0, 4).Value = InitPedigree.trimTaal("Soort adresetiketten (1=2BLS 2=3BLS)\Sorte d'etiquette d'adresse (1=2BLS 2=3BLS)", Pedigree.Init.Taalcode)
    End Sub

    ''' <summary>
    ''' Builds the twenty-row option grid the same way, with False in every value cell until
    ''' initParameters copies in ParaBool. Row i stands for ParaBool(i + 1), and row 19 keeps the
    ''' Vrij caption.
    ''' </summary>
    Private Sub InitGrid2()

        With Me.Dg2
            .AllowUserToAddRows = False : .AllowUserToDeleteRows = False
            .ScrollBars = ScrollBars.Vertical
            .AllowUserToOrderColumns = False : .AllowUserToResizeColumns = False : .AllowUserToResizeRows = False
            .RowCount = 20 : .Enabled = True : .ColumnCount = 2
            .RowHeadersVisible = False : .ColumnHeadersVisible = False
            .EditMode = DataGridViewEditMode.EditOnEnter
            .Columns(0).Width = 490 : .Columns(0).Frozen = True : .Columns(0).ReadOnly = True
            .Columns(1).Width = 20
        End With


        Dim irow As Short
        For irow = 0 To 19
            Me.Dg2.Item(0, irow).Value = InitPedigree.trimTaal("Vrij\Libre", Pedigree.Init.Taalcode)
            Me.Dg2.Item(1, irow).Value = False
        Next
        Me.Dg2.Item(0, 0).Value = InitPedigree.trimTaal("Pedigree afdruk hoofding\Impression en tête du pedigree", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 1).Value = InitPedigree.trimTaal("Pedigree afdruk foto duif\Impression en tête photo du pigeon", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 2).Value = InitPedigree.trimTaal("Pedigree afdruk oog duif\Impression en tête photo de l'oeil", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 3).Value = InitPedigree.trimTaal("Pedigree afdruk fotos onderaan\Impression photo's en dessous du pedigree", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 4).Value = InitPedigree.trimTaal("Pedigree afdruk vaste foto rechts boven\Impression la photo fixe en haut a droite", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 5).Value = InitPedigree.trimTaal("Pedigree afdruk vrije tekst\Impression texte libre sur pedigree", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 6).Value = InitPedigree.trimTaal("Pedigree afdruk foto vader en moeder\Impression photo père et mère", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 7).Value = InitPedigree.trimTaal("Pedigree afdruk lijnen boven en onder\Impression lignes au-dessus et au-dessous", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 8).Value = InitPedigree.trimTaal("Pedigree afdruk afronding kaders\Impression cadres arrondis", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 9).Value = InitPedigree.trimTaal("Pedigree afdruk landcode Belgische duiven afdrukken\Impression du pedigree code du pays Impression des pigeons belges", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 10).Value = InitPedigree.trimTaal("Pedigree afdruk geslacht letter ipv symbool\Impression sexe caractère au lieu de symbole", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 11).Value = InitPedigree.trimTaal("Pedigree afdruk voorgedrukt blad\Feuille préimprimée", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 12).Value = InitPedigree.trimTaal("Kweek jonge duiven verwerking naar pedigree\Jeune élevage et directement traitent vers le pedigree", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 13).Value = InitPedigree.trimTaal("Wijzigen folder toelaten\Permet Modification de répertoire", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 14).Value = InitPedigree.trimTaal("Conversie bestanden vorige versie toelaten\Accepter conversion fiches version précédente", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 15).Value = InitPedigree.trimTaal("Nazicht bestanden activeren\Accepter les fichiers de vérification", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 16).Value = InitPedigree.trimTaal("Pedigree controle jaartal vader/moeder negeren\Pedigree ignorer vérifier année mère-père", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 17).Value = InitPedigree.trimTaal("Pedigree afdruk grote vlakken duif,ouders\Pedigree Grands cadres", Pedigree.Init.Taalcode)
        Me.Dg2.Item(0, 18).Value = InitPedigree.trimTaal("Palmares afdruk lokaal ipv soort\Palmares imprimer local", Pedigree.Init.Taalcode)

    End Sub

    ''' <summary>
    ''' Only this button writes to the database. Closing the window any other way skips
    ''' SchrijfParameters, but changes already made to InitPedigree, such as photos, language and
    ''' font, stay in memory.
    ''' </summary>
    Private Sub btnEinde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEinde.Click
        Call SchrijfParameters()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each button sets the letter only when it becomes checked, so the button being unchecked in
    ''' the same switch does not overwrite it.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then InitPedigree.LicentieTaal = "N"
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then InitPedigree.LicentieTaal = "F"
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then InitPedigree.LicentieTaal = "E"
    End Sub

#Region "Fotoknoppen"
    Private Sub btnOpen1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen1.Click
        KiesFoto(1, Me.PictureBox1)
    End Sub

    ''' <summary>
    ''' Clearing a slot empties both the picture and the stored path, so SchrijfParameters saves an
    ''' empty name for that slot.
    ''' </summary>
    Private Sub btnWis1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWis1.Click
        Me.PictureBox1.Image = Nothing
        InitPedigree.FotoPedigree(1) = ""
    End Sub

    Private Sub btnOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen2.Click
        KiesFoto(2, Me.PictureBox2)
    End Sub

    Private Sub btnWis2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWis2.Click
        Me.PictureBox2.Image = Nothing
        InitPedigree.FotoPedigree(2) = ""
    End Sub

    Private Sub btnOpen3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen3.Click
        KiesFoto(3, Me.PictureBox3)
    End Sub

    Private Sub btnWis3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWis3.Click
        Me.PictureBox3.Image = Nothing
        InitPedigree.FotoPedigree(3) = ""
    End Sub

    Private Sub btnOpen4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen4.Click
        KiesFoto(4, Me.PictureBox4)
    End Sub

    Private Sub btnWis4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWis4.Click
        Me.PictureBox4.Image = Nothing
        InitPedigree.FotoPedigree(4) = ""
    End Sub

    Private Sub btnOpen5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen5.Click
        KiesFoto(5, Me.PictureBox5)
    End Sub

    Private Sub btnWis5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWis5.Click
        Me.PictureBox5.Image = Nothing
        InitPedigree.FotoPedigree(5) = ""
    End Sub

    ''' <summary>
    ''' Photo slot Nr after FrmSelecteerFoto: Wissen ("nothing") clears it and its picture as the Wis
    ''' buttons do, a chosen file fills it, and Annuleren ("") or OK without a file (Nothing) leave it.
    ''' </summary>
    Private Sub KiesFoto(ByVal Nr As Integer, ByVal Beeld As PictureBox)
        Dim Foto As String = FrmSelecteerFoto.Start()
        If Foto = "nothing" Then
            Beeld.Image = Nothing
            InitPedigree.FotoPedigree(Nr) = ""
        ElseIf Trim(Foto) <> "" Then
            InitPedigree.FotoPedigree(Nr) = Foto
            ' KopieFotoNaarFotofolder takes the slot ByRef and rewrites it to the copy in
            ' PatFotos, so the picture below is loaded from that copy.
            Call KopieFotoNaarFotofolder(InitPedigree.FotoPedigree(Nr))
            Beeld.Load(InitPedigree.FotoPedigree(Nr))
        End If
    End Sub

    ''' <summary>
    ''' This copies a chosen photo into PatFotos unless it already sits there; the folder test
    ''' ignores case and assumes PatFotos ends in the system's separator. For example,
    ''' D:\Beelden\duif.jpg becomes PatFotos &amp; "duif.jpg", and vfoto is changed to that path.
    ''' </summary>
    Private Sub KopieFotoNaarFotofolder(ByRef vfoto As String)
        Dim padnaam As String = System.IO.Path.GetFileName(vfoto)
        Dim padnaam1 As String = System.IO.Path.GetDirectoryName(vfoto)

        ' GetDirectoryName drops the trailing separator, so it is added back before the comparison
        ' with PatFotos.
        If padnaam1.ToUpper & System.IO.Path.DirectorySeparatorChar <> InitPedigree.PatFotos.ToUpper Then
            FileCopy(vfoto, InitPedigree.PatFotos & padnaam)
        End If
        vfoto = InitPedigree.PatFotos & padnaam
    End Sub

#End Region

    ''' <summary>
    ''' Checks the name and code typed on the form without saving anything.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicentieOK.Click
        If IsLicentieOK(Me.inpLicentienaam.Tekst, Me.inpLicentiecode.Tekst) = False Then
            MsgBox(InitPedigree.trimTaal("Licentiecode niet goed.\Licence pas OK", Pedigree.Init.Taalcode), MsgBoxStyle.Critical)
        Else
            MsgBox(InitPedigree.trimTaal("Licentiecode OK.\Licence OK", Pedigree.Init.Taalcode))
        End If
    End Sub

    ''' <summary>
    ''' Runs when the national number field loses focus. A change from a non-empty loaded number
    ''' opens FrmPaswoordData. When its start returns True, the field and OudeLicentieNummer are
    ''' cleared, so later edits no longer prompt; otherwise the loaded number is put back. When the
    ''' loaded number was empty, any entry is accepted.
    ''' </summary>
    Private Sub inpNationaalnummer_Leave(sender As Object, e As EventArgs) Handles inpNationaalnummer.Leave
        If Me.inpNationaalnummer.Tekst <> OudeLicentieNummer And OudeLicentieNummer <> "" Then
            Dim aFrmPaswoordData As New NorteBex.FrmPaswoordData

            If aFrmPaswoordData.start("Paswoord wijziging ", Nothing) = True Then
                Me.inpNationaalnummer.Tekst = ""
                OudeLicentieNummer = ""
            Else
                Me.inpNationaalnummer.Tekst = OudeLicentieNummer

            End If

            aFrmPaswoordData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' This fills the list with the named colours of Color whose brightness passes
    ''' SelecteerKleuren, plus "White" and a "Nothing" entry. The designer sets Sorted, so items
    ''' appear alphabetically, not in the order they are added.
    ''' </summary>
    Private Sub LaadComboBoxKleurenPrestatieBoxen(vBox As ComboBox)
        ' Clearing first keeps a repeated call from adding every entry a second time.
        vBox.Items.Clear()

        Dim t As Type = GetType(Color)
        ' The public static properties declared on Color are its named colours, such as Red or
        ' Gold, so each name can be turned back into a colour with FromName.
        Dim colors() As System.Reflection.PropertyInfo = t.GetProperties(Reflection.BindingFlags.Static Or Reflection.BindingFlags.DeclaredOnly Or Reflection.BindingFlags.Public)

        ' White is added by hand because its brightness of 255 is above the 220 limit in
        ' SelecteerKleuren.
        vBox.Items.Add("White")
        For jj As Int16 = 0 To UBound(colors)
            'contrastcode aftoetsen
            If SelecteerKleuren(Color.FromName(colors(jj).Name.Trim())) = True Then
                vBox.Items.Add(colors(jj).Name.Trim())
            End If
        Next
        ' The Nothing entry lets the user pick no box colour; the change handlers and DrawItem
        ' treat it separately.
        vBox.Items.Add("Nothing")
    End Sub

    ''' <summary>
    ''' Owner-draws both colour lists: each item is filled with its own colour and its name is
    ''' written in black or white, whichever GetContrastingColor picks. The Nothing entry is drawn
    ''' as plain black text with no fill and no focus rectangle. Index -1, raised when there is no
    ''' item to draw, is skipped.
    ''' </summary>
    Private Sub cmbBoxkleur_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cmbboxkleurVrouwelijk.DrawItem, cmbBoxkleurMannelijk.DrawItem
        Dim _index As Integer = e.Index

        If _index > -1 Then
            If sender.Items(e.Index).ToString.ToUpper.Equals("NOTHING") = False Then

                Dim _itemText As String = sender.Items(e.Index).ToString      'Text to display as the combobox Item
                Dim _itemColor As Color = Color.FromName(_itemText)      'Grab the Item's color from its name
                Dim _textColor As Color = GetContrastingColor(_itemColor)   'Grab a contrasting color for the text

                With e.Graphics
                    'First paint the background with the appropriate color based upon the Item
                    Using b As New SolidBrush(_itemColor)
                        .FillRectangle(b, e.Bounds)
                    End Using

                    'Now draw the text in the contrasting forecolor
                    Using b As New SolidBrush(_textColor)
                        .DrawString(CStr(sender.Items(e.Index)), CType(sender.Font, Font), b, e.Bounds.X, e.Bounds.Y)
                    End Using

                End With

                e.DrawFocusRectangle()
            Else
                e.Graphics.DrawString(CStr(sender.Items(e.Index)), Me.cmbBoxkleurMannelijk.Font, Brushes.Black, e.Bounds.X, e.Bounds.Y)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the weighted brightness 0.299 R + 0.587 G + 0.114 B. Red (255, 0, 0) gives about 76,
    ''' below 140, so it gets white text; Gold (255, 215, 0) gives about 202, so it gets black text.
    ''' </summary>
    Private Function GetContrastingColor(clrBase As Color) As Color
        Dim d As Double = 0.299 * clrBase.R + 0.587 * clrBase.G + 0.114 * clrBase.B
        If d < 140.0 Then

            Return Color.White

        Else
            Return Color.Black
        End If
    End Function

    ''' <summary>
    ''' Uses the same brightness and keeps only colours from 50 to 220 inclusive. Black gives 0 and
    ''' White gives 255, so both are rejected; Yellow (255, 255, 0) gives about 226 and is left out
    ''' too.
    ''' </summary>
    Private Function SelecteerKleuren(clrBase As Color) As Boolean

        Dim d As Double = 0.299 * clrBase.R + 0.587 * clrBase.G + 0.114 * clrBase.B
        If d < 50.0 Or d > 220 Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
