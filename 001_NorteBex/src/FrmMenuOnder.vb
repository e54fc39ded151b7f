''' <summary>
''' Modal choice menu built from a MenuDll. Menu holds the choices separated by commas (empty
''' entries at the end are dropped, an empty entry in between leaves its place empty); each
''' button shows its number, and a click or the number typed in the prompt plus Enter chooses.
''' MenuKeuze becomes the chosen number (1-based), or 0 when the menu is closed with Escape.
''' </summary>
Public Class FrmMenuOnder

    Dim Data As MenuDll
    Dim AantalKeuzes As Integer
    ''' <summary>
    ''' Whether the heading and the prompt are shown (Visible reads False until the form shows).
    ''' </summary>
    Dim MetNaam, MetVraag As Boolean

    ''' <summary>
    ''' The bottom menu: one row of buttons (unless MenuKol or MenuRij say otherwise), at
    ''' MenuFormLeft and MenuFormTop and at least MenuFormWidth and MenuFormHeight wide and high,
    ''' all in twips on the screen, kept inside the screen.
    ''' </summary>
    Public Sub MenuOnder(ByRef DataMn As MenuDll)
        Toon(DataMn, True)
    End Sub

    ''' <summary>
    ''' MenuKol gives the number of columns; without it MenuRij gives the number of rows. The
    ''' buttons are numbered along the rows.
    ''' </summary>
    Protected Sub Toon(ByVal DataMn As MenuDll, ByVal Onder As Boolean)
        Data = DataMn
        DataMn.MenuKeuze = 0
        Dim Keuzes() As String = Split(DataMn.Menu & "", ",")
        AantalKeuzes = Keuzes.Length
        Do While AantalKeuzes > 0 AndAlso Trim(Keuzes(AantalKeuzes - 1)) = ""
            AantalKeuzes -= 1
        Loop
        If AantalKeuzes = 0 Then
            Dispose()
            Exit Sub
        End If

        Dim Kol As Integer = DataMn.MenuKol
        Dim Rij As Integer = DataMn.MenuRij
        If Kol <= 0 And Rij <= 0 Then
            If Onder Then Rij = 1 Else Kol = 1
        End If
        If Kol <= 0 Then Kol = -Int(-AantalKeuzes / Rij)
        If Kol > AantalKeuzes Then Kol = AantalKeuzes

        BackColor = DataMn.MenuBackColor
        ForeColor = DataMn.MenuForeColor
        If DataMn.MenuNaam & "" <> "" Then Text = DataMn.MenuNaam
        lblMenuNaam.Text = DataMn.MenuNaam & ""
        MetNaam = lblMenuNaam.Text <> ""
        MetVraag = DataMn.MenuKeuzeVragen
        lblMenuNaam.Visible = MetNaam
        inpKeuze.Visible = MetVraag
        inpKeuze.LabelNaam = DataMn.MenuNaamKeuze & ""
        inpKeuze.TekstLengte = Len(CStr(AantalKeuzes))

        Dim Breedte As Integer = 0
        Dim Hoogte As Integer = Font.Height + 12
        For i As Integer = 1 To AantalKeuzes
            Dim Knop As New Button
            Knop.Text = i & ". " & Trim(Keuzes(i - 1))
            Knop.Tag = i
            Knop.FlatStyle = DataMn.MenuFlatstyle
            Knop.TabIndex = i
            Knop.Enabled = Trim(Keuzes(i - 1)) <> ""
            Knop.Visible = Knop.Enabled
            AddHandler Knop.Click, AddressOf Knop_Click
            panKnoppen.Controls.Add(Knop)
            Breedte = Math.Max(Breedte, TextRenderer.MeasureText(Knop.Text, Font).Width + 16)
        Next
        Schikken(Kol, Breedte, Hoogte)

        If Onder Then
            ' Wider than the buttons need: the buttons share the width.
            Dim Extra As Integer = TwipsNaarPixels(DataMn.MenuFormWidth, True) - Width
            If Extra > 0 Then Schikken(Kol, Breedte + Extra \ Kol, Hoogte)
            Height = Math.Max(Height, TwipsNaarPixels(DataMn.MenuFormHeight, False))
            Dim Scherm As Rectangle = Screen.PrimaryScreen.WorkingArea
            Left = Math.Max(Scherm.Left, Math.Min(TwipsNaarPixels(DataMn.MenuFormLeft, True), Scherm.Right - Width))
            Top = Math.Max(Scherm.Top, Math.Min(TwipsNaarPixels(DataMn.MenuFormTop, False), Scherm.Bottom - Height))
        ElseIf DataMn.Frm IsNot Nothing Then
            StartPosition = FormStartPosition.CenterParent
        Else
            StartPosition = FormStartPosition.CenterScreen
        End If

        If DataMn.Frm IsNot Nothing AndAlso DataMn.Frm.Visible Then
            ShowDialog(DataMn.Frm)
        Else
            ShowDialog()
        End If
        Dispose()
    End Sub

    ''' <summary>
    ''' Places the heading, the buttons (Kol columns of Breedte by Hoogte pixels) and the prompt
    ''' under each other, and fits the form around them.
    ''' </summary>
    Private Sub Schikken(ByVal Kol As Integer, ByVal Breedte As Integer, ByVal Hoogte As Integer)
        Const Rand As Integer = 8
        Dim y As Integer = Rand
        Dim i As Integer = 0
        For Each Knop As Control In panKnoppen.Controls
            Knop.SetBounds((i Mod Kol) * Breedte, (i \ Kol) * Hoogte, Breedte, Hoogte)
            i += 1
        Next
        If MetNaam Then
            lblMenuNaam.SetBounds(Rand, y, Kol * Breedte, Font.Height + 6)
            y += lblMenuNaam.Height + 4
        End If
        panKnoppen.SetBounds(Rand, y, Kol * Breedte, -Int(-AantalKeuzes / Kol) * Hoogte)
        y += panKnoppen.Height + 4
        If MetVraag Then
            inpKeuze.Location = New Point(Rand, y)
            y += inpKeuze.Height + 4
        End If
        ClientSize = New Size(Kol * Breedte + 2 * Rand, y + Rand - 4)
    End Sub

    Private Function TwipsNaarPixels(ByVal Twips As Integer, ByVal Horizontaal As Boolean) As Integer
        Using g As Graphics = CreateGraphics()
            Return CInt(Twips * If(Horizontaal, g.DpiX, g.DpiY) / 1440)
        End Using
    End Function

    ''' <summary>
    ''' The prompt has the focus, or else the first button.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        If MetVraag Then
            inpKeuze.Select()
        Else
            For Each Knop As Control In panKnoppen.Controls
                If Knop.Enabled Then Knop.Select() : Exit For
            Next
        End If
    End Sub

    Private Sub Kies(ByVal Nummer As Integer)
        Data.MenuKeuze = CShort(Nummer)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Knop_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Kies(CInt(CType(sender, Button).Tag))
    End Sub

    ''' <summary>
    ''' Enter in the prompt chooses the typed number; a number that is no choice is cleared.
    ''' </summary>
    Private Sub inpKeuze_KeyEnter(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inpKeuze.KeyEnter
        If e.KeyCode <> Keys.Return Then Exit Sub
        Dim Nummer As Integer = CInt(Val(inpKeuze.Tekst))
        If Nummer >= 1 And Nummer <= AantalKeuzes AndAlso panKnoppen.Controls(Nummer - 1).Enabled Then
            Kies(Nummer)
        Else
            inpKeuze.Tekst = ""
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the menu without a choice.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

End Class
