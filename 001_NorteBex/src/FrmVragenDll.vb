''' <summary>
''' Question dialog built from a VragenDll: one InputDT per question, then the buttons NaamKnop1
''' (back to the first question), NaamKnop2 (cancel) and NaamKnop3 (OK); a button with an empty
''' name is left out.
''' </summary>
Public Class FrmVragenDll

    Dim dt As New DtDll
    Dim Velden() As InputDT

    ''' <summary>
    ''' Vragen holds the questions separated by commas (empty entries at the end are dropped);
    ''' question i (from 0) takes the i-th input code of Ingave (A- when missing) and the i-th
    ''' two-digit width of LengteAntwoorden (30 when missing). Tekst(i) is shown as the proposal
    ''' and gets the answer back on OK; the array is made longer when it has too few places.
    ''' Annuleren tells whether the dialog was cancelled (Tekst then stays as it was). Top and
    ''' Left place the form on the screen in pixels; both 0 centre it on Frm or on the screen.
    ''' FormColor other than black (the unset value) colours the form.
    ''' </summary>
    Public Sub ZetVragen(ByRef DataVr As VragenDll, ByRef Tekst() As String)
        Dim Vragen() As String = Split(DataVr.Vragen & "", ",")
        Dim Aantal As Integer = Vragen.Length
        Do While Aantal > 0 AndAlso Trim(Vragen(Aantal - 1)) = ""
            Aantal -= 1
        Loop
        If Tekst Is Nothing Then
            ReDim Tekst(Math.Max(Aantal, 1) - 1)
        ElseIf Tekst.Length < Aantal Then
            ReDim Preserve Tekst(Aantal - 1)
        End If
        Dim Codes() As String = Split(DataVr.Ingave, ",")
        ' The colour first: the fields copy their label colour from the example field.
        If DataVr.FormColor.ToArgb <> Color.Black.ToArgb Then BackColor = DataVr.FormColor

        Dim MaakArray As New modMaakarray
        Dim LabelBreedte As Integer = 0
        inpVraag0.Top = -inpVraag0.Height
        ReDim Velden(Aantal - 1)
        For i As Integer = 0 To Aantal - 1
            Dim Veld As InputDT = MaakArray.MaakArray(panVragen, inpVraag0, CShort(i + 1))
            Veld.LabelNaam = Trim(Vragen(i))
            LabelBreedte = Math.Max(LabelBreedte, Veld.Label.Width)
            If i < Codes.Length AndAlso Trim(Codes(i)) <> "" Then Veld.TekstIngave = Trim(Codes(i))
            Dim Lengte As Integer = CInt(Val(Mid(DataVr.LengteAntwoorden, 2 * i + 1, 2)))
            Veld.TekstLengte = CShort(If(Lengte > 0, Lengte, 30))
            Veld.Tekst = Tekst(i) & ""
            Veld.TabIndex = i
            Velden(i) = Veld
        Next
        ' All labels get the width of the longest, so that the fields line up.
        Dim Breedte As Integer = 0
        For Each Veld As InputDT In Velden
            Veld.Label.AutoSize = False
            Veld.Label.Width = LabelBreedte + 6
            Veld.LabelNaam = Veld.LabelNaam
            Breedte = Math.Max(Breedte, Veld.Width)
        Next
        ' The hidden example field leaves the form, so that the focus never lands on it.
        panVragen.Controls.Remove(inpVraag0)

        ' The buttons under the questions, from the right: OK, Annuleren, Wijzigen.
        Const Rand As Integer = 8
        Dim Knoppen() As Button = {btnKnop3, btnKnop2, btnKnop1}
        Dim Namen() As String = {DataVr.NaamKnop3, DataVr.NaamKnop2, DataVr.NaamKnop1}
        Dim KnoppenBreedte As Integer = 0
        For k As Integer = 0 To 2
            Knoppen(k).Text = Namen(k) & ""
            Knoppen(k).Visible = Knoppen(k).Text <> ""
            If Knoppen(k).Text <> "" Then KnoppenBreedte += Knoppen(k).Width + 6
        Next
        panVragen.Size = New Size(Breedte, Aantal * inpVraag0.Height)
        ClientSize = New Size(Math.Max(Breedte, KnoppenBreedte) + 2 * Rand, panVragen.Bottom + Knoppen(0).Height + 2 * Rand)
        Dim x As Integer = ClientSize.Width - Rand
        For k As Integer = 0 To 2
            If Knoppen(k).Text <> "" Then
                x -= Knoppen(k).Width
                Knoppen(k).Location = New Point(x, panVragen.Bottom + Rand)
                x -= 6
            End If
        Next

        Text = DataVr.FormCaption & ""
        If DataVr.Top <> 0 Or DataVr.Left <> 0 Then
            StartPosition = FormStartPosition.Manual
            Location = New Point(DataVr.Left, DataVr.Top)
        ElseIf DataVr.Frm IsNot Nothing Then
            StartPosition = FormStartPosition.CenterParent
        End If
        If Aantal > 0 Then ActiveControl = Velden(0)

        Dim Antwoord As DialogResult
        If DataVr.Frm IsNot Nothing AndAlso DataVr.Frm.Visible Then
            Antwoord = ShowDialog(DataVr.Frm)
        Else
            Antwoord = ShowDialog()
        End If
        DataVr.Annuleren = Antwoord <> DialogResult.OK
        If Not DataVr.Annuleren Then
            For i As Integer = 0 To Aantal - 1
                Tekst(i) = Velden(i).Tekst
            Next
        End If
        Dispose()
    End Sub

    ''' <summary>
    ''' OK checks every answer by its input code (also answers never entered); the first wrong
    ''' one gets the focus and the dialog stays open.
    ''' </summary>
    Private Sub btnKnop3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKnop3.Click
        For Each Veld As InputDT In Velden
            Dim Woord As String = Veld.Tekst
            If Not dt.WoordTest(Woord, Veld.TekstIngave, Veld.TekstLengte) Then
                Beep()
                Veld.Focus()
                Exit Sub
            End If
            Veld.Tekst = RTrim(Woord)
        Next
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnKnop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKnop1.Click
        If Velden.Length > 0 Then Velden(0).Focus()
    End Sub

    ''' <summary>
    ''' Cancelling or closing the window is never held up by a wrong answer in the field that has
    ''' the focus.
    ''' </summary>
    Private Sub FrmVragenDll_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> DialogResult.OK Then e.Cancel = False
    End Sub

End Class
