Imports ADODB
Imports System.Data.SqlClient
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.LayoutEngine

Partial Public Class FrmHoofdmenu
	Inherits Form

	''' <summary>
	''' Only the first two characters and the seven from position 4 on are kept, so anything past
	''' character 10 is dropped, and Trim removes the spaces a short or padded input leaves at the
	''' end.
	''' </summary>
	Private Function MaakRingnummer(ByVal vRingnummer As String) As String
		Dim ResultaatRingnummer As String = ""
		' Character 3 is skipped, so "NL 1234567" gives "NL-1234567"; shorter input yields a
		' shorter result.
		ResultaatRingnummer = (Mid(vRingnummer, 1, 2) + "-" + Mid(vRingnummer, 4, 7)).Trim
		Return ResultaatRingnummer
	End Function

	''' <summary>
	''' The order matters: the data file and the photo folder must exist and the printer must be set
	''' before ZetParameters reads the parameters from DataBestand.
	''' </summary>
	Private Sub FrmHoofdmenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		' On a first run there is no DataBestand yet, so an empty one is made here, and later
		' queries and parameter reads have a file to open.
		If Not System.IO.File.Exists(DataBestand) Then CreateBestand(DataBestand)
		' CreateDirectory does nothing when PatFotos already exists, so this is safe to run at
		' each start.
		System.IO.Directory.CreateDirectory(PatFotos)
		Init.Printer = New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
		ZetParameters()
	End Sub

	''' <summary>
	''' Reads the parameters of DataBestand and sets the menu texts, the items the parameters allow,
	''' the startup photo and the status bar from them.
	''' </summary>
	Private Sub ZetParameters()
		' This must come first: Taalzetter uses Taalcode and the lines below use ParaBool, which
		' are the values read here.
		FrmParamet.LeesParameters()
		Taalzetter()
		' Parameters 14, 15 and 16 each control both Visible and Enabled, so a hidden item can't
		' be reached through its shortcut either.
		WijzigenDataFolderToolStripMenuItem4.Visible = ParaBool(14)
		WijzigenDataFolderToolStripMenuItem4.Enabled = ParaBool(14)
		ConversieBestandenVorigeVersieToolStripMenuItem.Visible = ParaBool(15)
		ConversieBestandenVorigeVersieToolStripMenuItem.Enabled = ParaBool(15)
		NazichtBestandToolStripMenuItem.Visible = ParaBool(16)
		NazichtBestandToolStripMenuItem.Enabled = ParaBool(16)
		' The old image is cleared first, so a photo that no longer exists, or a data file with no
		' photo, leaves the box empty instead of showing the last one.
		Pic.Image = Nothing
		' Image.FromFile, under PictureBox.Load, does not follow MONO_IOMAP: the separators are made the
		' system's own.
		If System.IO.File.Exists(FotoPedigree(1)) Then Pic.Load(FotoPedigree(1).Replace("\"c, System.IO.Path.DirectorySeparatorChar))
		ToolStripStatusLabel1.Text = LicentieNaam & "   " & Versie
	End Sub

	''' <summary>
	''' Each string holds a Dutch text and a French text joined by a backslash, and trimTaal is
	''' given Taalcode to pick one, so a new menu text must keep that "Dutch\French" form.
	''' </summary>
	Private Sub Taalzetter()
		OpenenToolStripMenuItem.Text = trimTaal("Openen\Ouvrir", Taalcode)
		PedigreeToolStripMenuItem.Text = trimTaal("Pedigree\Pedigree", Taalcode)
		WedstrijdenToolStripMenuItem.Text = trimTaal("Wedstrijden\Concours", Taalcode)
		RapportenWedstrijdenToolStripMenuItem.Text = trimTaal("Rapporten wedstrijden\Rapports concours", Taalcode)
		AdressenToolStripMenuItem.Text = trimTaal("Adressen\Adresses", Taalcode)
		LosplaatsenToolStripMenuItem.Text = trimTaal("Losplaatsen\Lieux de lâcher", Taalcode)
		KweekToolStripMenuItem.Text = trimTaal("Kweek\Elevage", Taalcode)
		KoppelDatumToolStripMeniItem.Text = trimTaal("Koppel datum\Date d'accouplement", Taalcode)
		EindeToolStripMenuItem.Text = trimTaal("Einde\Fin", Taalcode)
		LijstenToolStripMenuItem.Text = trimTaal("Lijsten\Listes", Taalcode)
		DuivenToolStripMenuItem.Text = trimTaal("Duiven\Pigeons", Taalcode)
		HoklijstToolStripMenuItem.Text = trimTaal("Hoklijst\Liste du colombier", Taalcode)
		JongenUitToolStripMenuItem.Text = trimTaal("Jongen uit\Jeunes éclos", Taalcode)
		DuivenPerJaartalToolStripMenuItem.Text = trimTaal("Duiven per jaartal\Pigeons par année", Taalcode)
		WedstrijdenLijstToolStripMenuItem.Text = trimTaal("Wedstrijden\Concours", Taalcode)
		BehaaldePrijzenToolStripMenuItem.Text = trimTaal("Behaalde prijzen\Prix obtenus", Taalcode)
		BehaaldeGelprijzenToolStripMenuItem.Text = trimTaal("Behaalde geldprijzen\Prix en argent obtenus", Taalcode)
		BesteDuivenToolStripMenuItem.Text = trimTaal("Beste duiven\Meilleurs pigeons", Taalcode)
		VrijeLijstenToolStripMenuItem.Text = trimTaal("Vrije lijsten\Listes libres", Taalcode)
		PrijzenNationaleWedstrijdenToolStripMenuItem.Text = trimTaal("Prijzen nationale wedstrijden\Prix concours nationaux", Taalcode)
		PrijzenPerDuifToolStripMenuItem.Text = trimTaal("Prijzen per duif\Prix par pigeon", Taalcode)
		NuttigeprogrammasToolStripMenuItem.Text = trimTaal("Nuttige programma's\Programmes utiles", Taalcode)
		ParametersToolStripMenuItem.Text = trimTaal("Parameters\Paramètres", Taalcode)
		BackupGegevensToolStripMenuItem.Text = trimTaal("Backup gegevens\Sauvegarde des données", Taalcode)
		RestoreGegevensToolStripMenuItem.Text = trimTaal("Restore gegevens\Restauration des données", Taalcode)
		ConversieBestandenVorigeVersieToolStripMenuItem.Text = trimTaal("Conversie bestanden vorige versie\Conversion fiches version précédente", Taalcode)
		NazichtBestandToolStripMenuItem.Text = trimTaal("Nazicht bestand\Vérification fichier", Taalcode)
		WijzigenDataFolderToolStripMenuItem4.Text = trimTaal("Wijzigen data folder\Modification de répertoire", Taalcode)
		RecuperatieBestandenToolStripMenuItem.Text = trimTaal("Recuperatie bestanden\Récupération fichiers", Taalcode)
		ToolStripMenuItemExportDuiven.Text = trimTaal("Export duiven\Exporter des pigeons", Taalcode)
		ToolStripMenuItemImportDuiven.Text = trimTaal("Import duiven\Importer des pigeons", Taalcode)
		HelpToolStripMenuItem.Text = trimTaal("Help\Aide", Taalcode)
		' The help menu and its first sub-item are two separate items, so both get the same text.
		HelpToolStripMenuItem1.Text = trimTaal("Help\Aide", Taalcode)
		InfoToolStripMenuItem.Text = trimTaal("Info\Info", Taalcode)
		ToolStripMenuUpdate.Text = trimTaal("Update\Mise à jour", Taalcode)
	End Sub

	Private Sub AdressenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdressenToolStripMenuItem.Click
		FrmAdressen.Start()
	End Sub

	Private Sub LosplaatsenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LosplaatsenToolStripMenuItem.Click
		FrmLosplaatsen.Start()
	End Sub

	Private Sub KweekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KweekToolStripMenuItem.Click
		FrmKweek.Start()
	End Sub

	Private Sub EindeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EindeToolStripMenuItem.Click
		Me.Close()
	End Sub

	''' <summary>
	''' The choices are FrmAfdrukPediPal's modes 1 to 5 in their order.
	''' </summary>
	Private Sub PedigreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PedigreeToolStripMenuItem.Click
		Dim Ring As String = New NorteBex.frmInputDTBox().Antwoord("Pedigree", trimTaal("Ringnummer van de duif\Bague du pigeon", Taalcode), trimTaal("Ringnummer :\Bague :", Taalcode), "A-", 12, "", False)
		' An empty or blank ring ends here, before the choice menu opens.
		If Trim(Ring) = "" Then Exit Sub
		' The choice list uses commas between the entries and a backslash between the languages,
		' so the five entries must stay in the same order in both halves to match
		' FrmAfdrukPediPal's modes.
		Dim Keuze As Short = ZetKeuzeMenu(Me, trimTaal("Pedigree,Palmares,Pedigree en palmares,Fiche,XML\Pedigree,Palmarès,Pedigree et palmarès,Fiche,XML", Taalcode), 0, 0, System.Drawing.Color.Beige, "Pedigree")
		' Only a positive choice starts printing, so a menu closed with nothing chosen does
		' nothing.
		If Keuze > 0 Then FrmAfdrukPediPal.Start(Trim(MaakRing(Ring)), Keuze)
	End Sub

	Private Sub DuivenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuivenToolStripMenuItem.Click
		' FrmLijsten gets the same file for both lists, and only the table name given here,
		' "duiven" or "vluchten", sets what it shows.
		FrmLijsten.Start(DataBestand, "duiven", "")
	End Sub

	Private Sub WedstrijdenLijstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WedstrijdenLijstToolStripMenuItem.Click
		FrmLijsten.Start(DataBestand, "vluchten", "")
	End Sub

	Private Sub PrijzenPerDuifToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrijzenPerDuifToolStripMenuItem.Click
		FrmLijstPrijzenPerDuif.ShowDialog()
	End Sub

	Private Sub ParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParametersToolStripMenuItem.Click
		FrmParamet.ShowDialog()
		' The parameters are read again after the dialog closes, so changes to language, menu
		' items or photo show at once.
		ZetParameters()
	End Sub

	Private Sub ToolStripMenuItemExportDuiven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExportDuiven.Click
		' Mode 1 starts the export and mode 2, in the next handler, starts the import on the same
		' form.
		FrmExportImportDuiven.Start(1)
	End Sub

	Private Sub ToolStripMenuItemImportDuiven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemImportDuiven.Click
		FrmExportImportDuiven.Start(2)
	End Sub

	Private Sub ConversieBestandenVorigeVersieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConversieBestandenVorigeVersieToolStripMenuItem.Click
		Conduiven2()
	End Sub

	Private Sub NazichtBestandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NazichtBestandToolStripMenuItem.Click
		' This item runs CompactMDB on whatever file DataBestand points to at the time, and is
		' shown only when ParaBool(16) allows it.
		CompactMDB(DataBestand)
	End Sub

	Private Sub BackupGegevensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupGegevensToolStripMenuItem.Click
		If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
		' The copy always gets the fixed name pedigree.mdb and overwrites an earlier backup in
		' that folder, which is the name the restore below looks for.
		System.IO.File.Copy(DataBestand, System.IO.Path.Combine(FolderBrowserDialog1.SelectedPath, "pedigree.mdb"), True)
	End Sub

	Private Sub RestoreGegevensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreGegevensToolStripMenuItem.Click
		If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
		Dim Bron As String = System.IO.Path.Combine(FolderBrowserDialog1.SelectedPath, "pedigree.mdb")
		' The file is checked first, so a folder without a backup gives a message and leaves the
		' current data untouched.
		If Not System.IO.File.Exists(Bron) Then
			MsgBox(Bron & trimTaal(" niet gevonden\ introuvable", Taalcode), MsgBoxStyle.Critical)
			Exit Sub
		End If
		' The current data file is overwritten with no copy kept, and the parameters are then read
		' again because they are stored in that file.
		System.IO.File.Copy(Bron, DataBestand, True)
		ZetParameters()
	End Sub

	Private Sub WijzigenDataFolderToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WijzigenDataFolderToolStripMenuItem4.Click
		If FolderZoeker.ShowDialog() <> DialogResult.OK Then Exit Sub
		' DataBestand is changed for the whole program, so every later query and backup uses the
		' file in the new folder.
		DataBestand = System.IO.Path.Combine(FolderZoeker.SelectedPath, "pedigree.mdb")
		' A folder without data gets a new empty file, so switching to it never leaves DataBestand
		' pointing at nothing.
		If Not System.IO.File.Exists(DataBestand) Then CreateBestand(DataBestand)
		ZetParameters()
	End Sub

	Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
		MsgBox(Logo & vbCrLf & Versie, MsgBoxStyle.Information, "Info")
	End Sub

	''' <summary>
	''' True when the ring is already in duiven of DataBestand. Each call reads the file again, so
	''' rows that Conduiven2 added before are seen.
	''' </summary>
	Private Function isDuifAanwezig(ByVal vRingnummer As String) As Boolean
		' Single quotes are doubled before the ring is put into the SQL text, so "NL-12'3" becomes
		' 'NL-12''3' and the query still parses.
		Dim Tafel As DataTable = RunQuery(DataBestand, "select ringnummer from duiven where ringnummer='" & vRingnummer.Replace("'", "''") & "'", False, Nothing)
		' A query that returns Nothing counts as not present, the same as an empty result.
		Return Tafel IsNot Nothing AndAlso Tafel.Rows.Count > 0
	End Function
End Class
