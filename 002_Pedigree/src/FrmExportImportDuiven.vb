' Exports every row of the duiven table to an XML file and imports such a file back, adding only
' pigeons whose ring number is not yet in the table. Start records the direction in Wat and opens
' the form modally, and the Start button then runs Export or Import while NietSluiten keeps the
' form open. Export builds the XML as lines in the List box through OpmaakXML and then writes
' those lines to a file chosen in BestandOpslaan. Import lets the user pick a file whose name
' passes OpenenBestand's check, and ImportDuiven reads it into a DataSet and inserts the new rows
' one at a time.
Imports System.IO
Imports System.ComponentModel

Public Class FrmExportImportDuiven
    ''' <summary>
    ''' Direction chosen by Start: 1 means export and any other value means import; btnStart_Click
    ''' branches on it.
    ''' </summary>
    Private Wat As Short
    ''' <summary>
    ''' While True, the Closing handler cancels every close request; only btnStart_Click sets and
    ''' clears it.
    ''' </summary>
    Private NietSluiten As Boolean
    Dim Taal(100) As String

    ''' <summary>
    ''' Sets the captions from two-language texts separated by a backslash, passing the current
    ''' Init.Taalcode to InitPedigree.trimTaal.
    ''' </summary>
    Private Sub Taalzetter()
        Me.Text = InitPedigree.trimTaal("Exporteren-Importeren duiven\Exporter-Importer des pigeons", Init.Taalcode)
        Me.btnStart.Text = InitPedigree.trimTaal("Start\Start", Init.Taalcode)
    End Sub
    ''' <summary>
    ''' Wat must be set before the user can press Start, so this is the entry point; ShowDialog
    ''' blocks the caller until the form closes. The titles here pass an empty language code to
    ''' trimTaal instead of Init.Taalcode.
    ''' </summary>
    Public Sub Start(ByVal vWat As Short)
        Wat = vWat

        If Wat = 1 Then
            Me.Text = InitPedigree.trimTaal("Exporteren duiven\Exporter des pigeons", "")
        Else
            Me.Text = InitPedigree.trimTaal("Importeren duiven\Importer des pigeons", "")
        End If
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Cancels closing while a run is in progress; otherwise the form disposes itself as it closes.
    ''' </summary>
    Private Sub FrmExportImportDuiven_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        If NietSluiten Then
            e.Cancel = True
            Exit Sub
        End If
        MyBase.Dispose()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' This is set before the work starts because DoEvents in the loops lets close requests
        ' through. The Closing handler then refuses them until the flag is cleared below, also
        ' after an error. Start stays disabled meanwhile, so DoEvents cannot start a second run.
        NietSluiten = True
        btnStart.Enabled = False
        ' Export and Import each set Maximum themselves before they move Value.
        pbrVoortgang.Value = 0
        pbrVoortgang.Visible = True
        Try
            If Wat = 1 Then
                Export()
            Else
                Import()
            End If
        Finally
            ' Runs whether the run finished, was cancelled in a file dialog or threw, so the bar
            ' is always hidden afterwards.
            pbrVoortgang.Value = 0
            pbrVoortgang.Visible = False
            NietSluiten = False
            btnStart.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' All rows are read and turned into XML before the save dialog appears, so cancelling that
    ''' dialog only skips writing the file.
    ''' </summary>
    Private Sub Export()
        Dim sSQL As String = ""

        Me.Cursor = Cursors.WaitCursor
        sSQL = "Select * from duiven"

        Dim dt As DataTable = Init.RunQuery(InitPedigree.DataBestand, sSQL, False, Nothing)
        OpmaakXML(dt)
        Me.Cursor = Cursors.Default

        dt = Nothing
        ' The suggested name starts with Pedigree_ and ends in .XML, which is the form that
        ' OpenenBestand accepts on import.
        Dim Bestand As String = "Pedigree_" & Init.VerwijderSlechteKaraktersXML(InitPedigree.LicentieNaam.Trim & " " & InitPedigree.LicentieGemeente.Trim) & ".XML"
        BestandOpslaan(Bestand)
    End Sub

    ''' <summary>
    ''' Each XML line becomes one item in List, so the ListBox serves as the output buffer that
    ''' BestandOpslaan later writes out item by item.
    ''' </summary>
    Private Sub OpmaakXML(ByVal vTafel As DataTable)
        List.Items.Clear()

        List.Items.Add("<?xml version= " & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")
        List.Items.Add("<Pedigree>")
        List.Items.Add("  <Verantwoordelijke>")
        List.Items.Add("   <Software>Dt-Hokbeheer</Software>")
        List.Items.Add("   <Versie>1.0</Versie>")
        List.Items.Add("   <Naam>" & Init.VerwijderSlechteKaraktersXML(InitPedigree.LicentieNaam.Trim & " " & InitPedigree.LicentieGemeente.Trim) & "</Naam>")
        List.Items.Add("   <Nationaal>" & InitPedigree.LicentieNationaalNummer.Trim & "</Nationaal>")
        ' ALL in the header makes ImportDuiven show the prompt for a whole collection instead of
        ' naming one ring number.
        List.Items.Add("   <Ringnummer>ALL</Ringnummer>")
        List.Items.Add("   <Opgemaakt>" & Init.DatumTijd & "</Opgemaakt>")
        List.Items.Add("  </Verantwoordelijke>")

        ' Value is set to the row index i, so the maximum is the last index: 3 rows give 2, and
        ' Math.Max keeps an empty table at 0 rather than -1.
        pbrVoortgang.Maximum = Math.Max(0, vTafel.Rows.Count - 1)

        ' With no rows the Duiven element is left out entirely; ImportDuiven then finds no Duif
        ' table and substitutes an empty one.
        If vTafel.Rows.Count > 0 Then
            List.Items.Add("   <Duiven>")

            For i As Integer = 0 To vTafel.Rows.Count - 1
                List.Items.Add("     <Duif>")
                List.Items.Add("       <Ringnummer>" & vTafel.Rows(i).Item("ringnummer").ToString & "</Ringnummer>")
                List.Items.Add("       <Land>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("land").ToString).Trim & "</Land>")
                List.Items.Add("       <Naam>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("naam").ToString).Trim & "</Naam>")
                List.Items.Add("       <Geslacht>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("geslacht").ToString).Trim & "</Geslacht>")
                List.Items.Add("       <Kleur>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("kleur").ToString).Trim & "</Kleur>")
                List.Items.Add("       <Vader>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("vader").ToString).Trim & "</Vader>")
                List.Items.Add("       <Moeder>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("moeder").ToString).Trim & "</Moeder>")
                List.Items.Add("       <Prestatie1>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie1").ToString).Trim & "</Prestatie1>")
                List.Items.Add("       <Prestatie2>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie2").ToString).Trim & "</Prestatie2>")
                List.Items.Add("       <Prestatie3>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie3").ToString).Trim & "</Prestatie3>")
                List.Items.Add("       <Prestatie4>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie4").ToString).Trim & "</Prestatie4>")
                List.Items.Add("       <Prestatie5>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie5").ToString).Trim & "</Prestatie5>")
                List.Items.Add("       <Prestatie6>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie6").ToString).Trim & "</Prestatie6>")
                List.Items.Add("       <Prestatie7>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie7").ToString).Trim & "</Prestatie7>")
                List.Items.Add("       <Prestatie8>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie8").ToString).Trim & "</Prestatie8>")
                List.Items.Add("       <Prestatie9>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie9").ToString).Trim & "</Prestatie9>")
                List.Items.Add("       <Prestatie10>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie10").ToString).Trim & "</Prestatie10>")
                List.Items.Add("       <Prestatie11>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie11").ToString).Trim & "</Prestatie11>")
                List.Items.Add("       <Prestatie12>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie12").ToString).Trim & "</Prestatie12>")
                List.Items.Add("       <Prestatie13>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie13").ToString).Trim & "</Prestatie13>")
                List.Items.Add("       <Prestatie14>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie14").ToString).Trim & "</Prestatie14>")
                List.Items.Add("       <Prestatie15>" & Init.VerwijderSlechteKaraktersXML(vTafel.Rows(i).Item("prestatie15").ToString).Trim & "</Prestatie15>")

                List.Items.Add("     </Duif>")

                pbrVoortgang.Value = i
                ' Lets the progress bar repaint during a long export.
                Application.DoEvents()
            Next
            List.Items.Add("   </Duiven>")
        End If

        List.Items.Add("</Pedigree>")

    End Sub

    ''' <summary>
    ''' Writes the lines held in List to a file the user picks, suggesting vBestand as the name; on
    ''' Cancel nothing is written.
    ''' </summary>
    Private Sub BestandOpslaan(ByVal vBestand As String)
        Dim pad As String
        Dim SaveFileDialog1 As New SaveFileDialog()

        SaveFileDialog1.Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = vBestand

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pad = SaveFileDialog1.FileName
            If My.Computer.FileSystem.FileExists(pad) Then My.Computer.FileSystem.DeleteFile(pad)
            Me.Cursor = Cursors.WaitCursor
            ' File number 1 is used for the open, every PrintLine and the close, so no other file
            ' may hold number 1 while this loop runs; each PrintLine ends its item with a line
            ' break.
            FileOpen(1, pad, OpenMode.Output)
            For i As Long = 0 To List.Items.Count - 1
                PrintLine(1, List.Items(CInt(i)))
            Next
            FileClose(1)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' OpenenBestand returns an empty string on Cancel or for a rejected name, and in that case
    ''' nothing is imported.
    ''' </summary>
    Private Sub Import()
        Dim bestand As String = ""

        bestand = OpenenBestand()
        If bestand <> "" Then
            ImportDuiven(bestand)
        End If
    End Sub

    ''' <summary>
    ''' Loads the existing ring numbers once, reads the file, asks for confirmation, then inserts
    ''' each file pigeon whose ring number is not among them and reports the counts.
    ''' </summary>
    Private Sub ImportDuiven(ByVal vImportBestand As String)
        Dim tblVerantwoordelijke As New DataTable
        Dim tblDuiven As New DataTable
        Dim dt As New DataTable
        Dim AantalGelezen As Integer = 0
        Dim AantalToegevoegd As Integer = 0
        Dim Ringnummer As String = ""
        Dim Naam As String = ""
        Dim sSQL As String = "Select ringnummer from duiven"
        ' dt is the duplicate lookup: it is filtered in memory with Select for each pigeon instead
        ' of querying the database each time.
        dt = Init.RunQuery(InitPedigree.DataBestand, sSQL, False, Nothing)
        Try
            Dim ds As New DataSet
            ' ReadXml infers tables from the nesting, so Verantwoordelijke and each Duif element
            ' become rows of tables with those names, with their child elements as columns;
            ' lower-case lookups such as ringnummer still find Ringnummer because DataTable column
            ' names match case-insensitively when they are unambiguous.
            ds.ReadXml(vImportBestand)
            tblVerantwoordelijke = ds.Tables("Verantwoordelijke")
            ' A file without any Duif element has no such table, so the empty DataTable makes the
            ' insert loop run zero times.
            tblDuiven = If(ds.Tables("Duif"), New DataTable)
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Each pass reads row 0, so Ringnummer and Naam come from the first header row; with no
        ' header rows they stay empty.
        For i As Integer = 0 To tblVerantwoordelijke.Rows.Count - 1
            Ringnummer = tblVerantwoordelijke.Rows(0).Item("ringnummer").ToString.Trim
            Naam = tblVerantwoordelijke.Rows(0).Item("naam").ToString.Trim
        Next

        Dim txt As String = ""
        ' Files from Export carry ALL here; any other value is shown in the prompt as a single
        ' ring number.
        If Ringnummer.Trim = "ALL" Then
            txt &= InitPedigree.trimTaal("Deze duiven importeren van : \Importez ces pigeons de : ", "") & vbCrLf & vbCrLf & Naam
        Else
            txt &= InitPedigree.trimTaal("Duif importeren\Importer ce pigeon", "") & " : " & Ringnummer & vbCrLf & vbCrLf & Naam
        End If

        ' Same index-based maximum as in OpmaakXML, since Value is set to D.
        pbrVoortgang.Maximum = Math.Max(0, tblDuiven.Rows.Count - 1)

        ' Answering No skips the whole import, including the summary message.
        If MsgBox(txt, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            For D As Integer = 0 To tblDuiven.Rows.Count - 1
                Dim Ring As String = tblDuiven.Rows(D).Item("ringnummer").ToString.Trim
                ' AantalGelezen counts every pigeon in the file, while AantalToegevoegd counts only the inserted
                ' ones. For example, the report can read "3 van de 5".
                AantalGelezen += 1
                ' Single quotes are doubled so that a ring number such as O'1 stays a valid filter
                ' literal; an empty result means the pigeon is new.
                Dim ar() As DataRow = dt.Select("ringnummer='" & Ring.Replace("'", "''") & "'")
                pbrVoortgang.Value = D
                Application.DoEvents()
                If ar.Count = 0 Then
                    ' Values are positional and must line up with the 34 listed columns. The file
                    ' supplies ring, name, sex, colour, parents, land and the 15 prestatie fields.
                    ' verkocht through aangekochtdatum get empty strings, and eigenkweek, ophok,
                    ' kweekduif and ingeent get FALSE. foto1, foto2 and info get empty strings,
                    ' and prestatiekleur gets the text nothing.
                    sSQL = ""
                    sSQL &= "insert into duiven ("
                    sSQL &= "ringnummer,naam,geslacht,kleur,vader,moeder,"
                    sSQL &= "prestatie1,prestatie2,prestatie3,prestatie4,prestatie5,prestatie6,prestatie7,"
                    sSQL &= "verkocht,verkochtdatum,aangekocht,aangekochtdatum,"
                    sSQL &= "eigenkweek,ophok,kweekduif,land,foto1,foto2,info,"
                    sSQL &= "prestatie8,prestatie9,prestatie10,prestatie11,prestatie12,prestatie13,prestatie14,prestatie15,ingeent,prestatiekleur"
                    sSQL &= ") "
                    sSQL &= "VALUES ("
                    sSQL &= "'" & tblDuiven.Rows(D).Item("ringnummer").ToString.Trim.Replace("'", "''") & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("naam").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("geslacht").ToString.Trim.Replace("'", "''") & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("kleur").ToString.Trim.Replace("'", "''") & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("vader").ToString.Trim.Replace("'", "''") & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("moeder").ToString.Trim.Replace("'", "''") & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie1").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie2").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie3").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie4").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie5").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie6").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie7").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'',"
                    sSQL &= "'',"
                    sSQL &= "'',"
                    sSQL &= "'',"
                    sSQL &= "FALSE,"
                    sSQL &= "FALSE,"
                    sSQL &= "FALSE,"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("land").ToString.Trim.Replace("'", "''") & "',"
                    sSQL &= "'',"
                    sSQL &= "'',"
                    sSQL &= "'',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie8").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie9").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie10").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie11").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie12").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie13").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie14").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "'" & tblDuiven.Rows(D).Item("prestatie15").Replace("'", "''").ToString.Trim & "',"
                    sSQL &= "FALSE,"
                    sSQL &= "'nothing'"
                    sSQL &= ")"
                    Init.RunQuery(InitPedigree.DataBestand, sSQL, False, Nothing)
                    AantalToegevoegd += 1
                End If
            Next

            ' Runs only when at least one row was inserted; the row is selected by the header's
            ' Ringnummer read above, not by the ring numbers of the imported pigeons.
            If AantalToegevoegd > 0 Then
                sSQL = "update duiven set ophok=TRUE where ringnummer='" & Ringnummer.Replace("'", "''") & "'"
                Init.RunQuery(InitPedigree.DataBestand, sSQL, False, Nothing)
            End If

            Me.Cursor = Cursors.Default

            txt = AantalToegevoegd.ToString.Trim & " " & InitPedigree.trimTaal("van de\des", "") & " " & AantalGelezen.ToString.Trim & " "
            txt &= InitPedigree.trimTaal("duiven opgenomen.\pigeons enregistrés.", "")
            MsgBox(txt)
        End If

        tblVerantwoordelijke = Nothing
        tblDuiven = Nothing
    End Sub

    ''' <summary>
    ''' Returns the chosen path only if its extension is .xml and its file name starts with
    ''' pedigree, both compared case-insensitively, which matches the name Export suggests. For
    ''' example, Pedigree_Jan.XML passes, while export.xml is rejected with a warning. Cancel
    ''' returns an empty string without a message.
    ''' </summary>
    Private Function OpenenBestand() As String
        Dim bestand As String
        Dim OpenFileDialog1 As New OpenFileDialog()

        bestand = ""
        OpenFileDialog1.Filter = "txt files (*.Xml)|*.xml"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            bestand = OpenFileDialog1.FileName
            ' The empty Then branch is the accepting case; Left returns the whole name when it is
            ' shorter than 8 characters, so a short name simply fails the comparison.
            If System.IO.Path.GetExtension(bestand).ToUpper = ".XML" And Microsoft.VisualBasic.Left(System.IO.Path.GetFileNameWithoutExtension(bestand).ToUpper, 8) = "PEDIGREE" Then
            Else
                bestand = ""
                MsgBox(InitPedigree.trimTaal("Geen geldig bestand.\Pas un fichier valide.", ""), MsgBoxStyle.Exclamation)
            End If
        End If

        OpenFileDialog1 = Nothing

        Return bestand
    End Function


End Class
