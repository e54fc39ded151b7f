Imports NorteBex

''' <summary>
''' Shows each NorteBex control and calls each dialog; what a dialog returns is shown at the
''' bottom.
''' </summary>
Public Class FrmVoorbeeld

    ''' <summary>
    ''' Used only for the column samples shown in the label at load.
    ''' </summary>
    Dim dt As New DtDll
    Dim MaakArray As New modMaakarray
    ''' <summary>
    ''' Counts the lines added by btnMaakArray and is never reset, so each click makes the next
    ''' index, starting at 1.
    ''' </summary>
    Dim AantalRegels As Short = 0
    ''' <summary>
    ''' The last answers of the question dialog, shown again as proposals.
    ''' </summary>
    Dim Antwoorden() As String = {"Jan", "", "", "8.00"}

    Private Sub FrmVoorbeeld_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each Tag is "length,alignment,input code"; init must follow the columns, because it
        ' reads these Tags to set the widths and alignments. Column G takes one character from M,
        ' V, O (either case) or a space.
        With dg
            .RowCount = 5
            .ColumnCount = 4
            .Columns(0).Name = "Datum" : .Columns(0).Tag = "008,l,D-"
            .Columns(1).Name = "G" : .Columns(1).Tag = "001,c,MVOmvo"
            .Columns(2).Name = "Uur" : .Columns(2).Tag = "007,r,U-"
            .Columns(3).Name = "Info" : .Columns(3).Tag = "020,l,A-"
            .init()
        End With
        ' Worked: "links" left in 8 gives "links   ", "rechts" right gives "  rechts", and "mid"
        ' centred in 7 gets (7-3)\2 = 2 spaces before it, giving "  mid  ". EuroGetal reads
        ' 1234.5, writes "1234,50" and right-aligns it in 10 as "   1234,50".
        lblDtDll.Text = "[" & dt.FnLRC("links", 8, "L") & "][" & dt.FnLRC("rechts", 8, "R") & "][" & dt.FnLRC("mid", 7, "C") & "]" & vbCrLf &
            "EuroGetal: [" & dt.EuroGetal("1234.5", 10, 2, "R") & "]"
        rtbTekst.Text = "dtRichTextBox: de rechter muisknop geeft het menu."
    End Sub

    Private Sub panTekening_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panTekening.Paint
        ' A new object is made on every paint, so each repaint sets the colours and the line width
        ' again before the shapes are drawn.
        Dim Tk As New TekenClass
        Tk.LijnColor = Color.DarkBlue
        Tk.OpvullingColor = Color.LightSkyBlue
        Tk.LijnDikte = 1
        Tk.Tekening = TekenClass.dtTekening.Rechthoek
        Tk.Teken(panTekening, 10, 8, 60, 40)
        Tk.Tekening = TekenClass.dtTekening.Cirkel
        Tk.Teken(panTekening, 80, 8, 60, 40)
        Tk.Tekening = TekenClass.dtTekening.PijlOmhoog
        Tk.Teken(panTekening, 150, 8, 40, 40)
        Tk.Tekening = TekenClass.dtTekening.Ster
        Tk.Teken(panTekening, 200, 8, 40, 40)
        Tk.Tekening = TekenClass.dtTekening.Lijn
        Tk.Teken(panTekening, 10, 56, 270, 56)
        Tk.ZetString(panTekening, "TekenClass", 10, 62, 9, Color.DarkBlue)
    End Sub

    Private Sub btnMenuOnder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenuOnder.Click
        Dim Menu As New MenuDll
        Menu.Menu = "Nieuw,Wijzigen,Verwijderen,Afdrukken,Einde"
        Menu.Frm = Me
        Menu.MenuKeuzeVragen = True
        Menu.MenuFlatstyle = FlatStyle.Popup
        Menu.MenuBackColor = Color.Beige
        Menu.SchermMenuOnder(Menu)
        ' MenuKeuze is read only after SchermMenuOnder returns.
        lblUitkomst.Text = "Menu onder: keuze " & Menu.MenuKeuze
    End Sub

    Private Sub btnMenuMidden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenuMidden.Click
        Dim Menu As New MenuDll
        Menu.Menu = "Pedigree,Palmares,Beide,Steekkaart,XML"
        Menu.MenuNaam = "Afdruk"
        Menu.Frm = Me
        Menu.MenuKeuzeVragen = True
        ' With two columns, the five choices fill three rows in FrmMenuOnder's layout, and the
        ' last row holds one button.
        Menu.MenuKol = 2
        Menu.MenuFlatstyle = FlatStyle.Popup
        Menu.MenuBackColor = Color.LightSteelBlue
        Menu.SchermMenuMidden(Menu)
        lblUitkomst.Text = "Menu midden: keuze " & Menu.MenuKeuze
    End Sub

    Private Sub btnVragen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVragen.Click
        Dim Vr As New VragenDll
        Vr.Vragen = "Naam,Geboortedatum,Geslacht,Lostijd"
        Vr.Ingave = "A-,D-,MVOmvo,U-"
        ' Two digits per question: Naam 20, Geboortedatum 08, Geslacht 01, Lostijd 07 characters.
        Vr.LengteAntwoorden = "20080107"
        Vr.FormCaption = "Vragen"
        Vr.Frm = Me
        ' Antwoorden is both the proposal and the result. On OK it holds the new answers; on
        ' cancel it stays as it was, so the next click proposes the same values.
        Vr.SchermVragen(Vr, Antwoorden)
        lblUitkomst.Text = If(Vr.Annuleren, "Vragen: geannuleerd", "Vragen: " & Join(Antwoorden, " | "))
    End Sub

    Private Sub btnInputBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputBox.Click
        Dim Box As New frmInputDTBox
        lblUitkomst.Text = "InputDTBox: " & Box.Antwoord("InputDTBox", "Geef een datum (ddmmjj).", "Datum :", "D-", 8, "", False)
    End Sub

    ''' <summary>
    ''' The password asked for is the name typed above; with no name nothing is accepted.
    ''' </summary>
    Private Sub btnPaswoord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaswoord.Click
        Dim Pas As New FrmPaswoordData
        ' An empty name becomes Nothing, which start never accepts.
        Dim Juist As Boolean = Pas.start("Paswoord (de naam hierboven)", If(inpNaam.Tekst = "", Nothing, inpNaam.Tekst))
        lblUitkomst.Text = "Paswoord: " & If(Juist, "juist", "niet aanvaard")
    End Sub

    Private Sub btnMaakArray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaakArray.Click
        ' Raised before the call, so the first field made gets index 1, which keeps it apart from
        ' inpArray0, the example field.
        AantalRegels += 1S
        Dim Veld As InputDT = MaakArray.MaakArray(panArray, inpArray0, AantalRegels)
        Veld.Tekst = "regel " & AantalRegels
        lblUitkomst.Text = "MaakArray: " & Veld.Name
    End Sub

    Private Sub dg_dgCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs, ByVal Keycode As Short) Handles dg.dgCellValidating
        ' Raised only for a value that passed its column's check, and for an empty cell only with
        ' RaiseByBlanco. Keycode is 0 when the mouse ended the edit, and the indexes are shown
        ' from 1.
        lblUitkomst.Text = "dtGrid: cel " & e.ColumnIndex + 1 & "," & e.RowIndex + 1 & " aanvaard (toets " & Keycode & ")"
    End Sub

    Private Sub dg_dgCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg.dgCellValidated
        ' Appends to the text set above. The value read here is the completed one, so 010524 typed
        ' in Datum shows as 01-05-24.
        lblUitkomst.Text &= ", waarde: " & dg.Item(e.ColumnIndex, e.RowIndex).Value
    End Sub

End Class
