' Shows a text as 20 lines of 40 characters and returns it, edited or not. start stores the text
' and edit flag, maakscherm builds the 20 input controls and fills them, then the dialog runs; OK
' rejoins the lines before closing.
Imports System.Windows.Forms

Public Class FrmKaart
    ''' <summary>
    ''' Only slots 1 to 20 are filled; slot 0 stays empty.
    ''' </summary>
    Dim inpTekst(20) As NorteBex.InputDT

    Dim Tekst As String
    Dim MagWijzigen As Boolean

    Public Function start(ByVal vTekst As String, ByVal vMagWijzigen As Boolean) As String
        Tekst = vTekst
        MagWijzigen = vMagWijzigen

        maakscherm()

        inpTekst(1).Focus()

        Me.ShowDialog()
        ' Without OK, Tekst still holds the input padded to 800. Only the end is trimmed, so every
        ' line keeps its place.
        Return RTrim(Tekst)
    End Function

    Private Sub maakscherm()

        Dim x, y, v As Short

        Dim MaakArray As New NorteBex.modMaakarray


        Cursor.Current = Cursors.WaitCursor

        'maak text arrays
        v = 10
        y = 1
        Do
            inpTekst(y) = MaakArray.MaakArray(panTekst, inpTekst0, y)
            inpTekst(y).Top = v
            inpTekst(y).Visible = True
            inpTekst(y).TabIndex = y - 1
            ' Rows sit 20 pixels apart from top 10, so row 20 is at 390.
            v = v + 20
            y = y + 1
        Loop Until y > 20

        'vul array met tekst
        Tekst = Strings.Left(Tekst & Space(800), 800)
        x = 1
        Do
            inpTekst(x).Tekst = Mid(Tekst, ((x * 40) - 39), 40)
            inpTekst(x).TekstEnabled = MagWijzigen
            x = x + 1
        Loop Until x > 20
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim x As Short
        Tekst = ""
        x = 1
        Do
            ' Each line is padded or cut to exactly 40, so the result has the same layout
            ' maakscherm reads.
            Tekst = Tekst + Strings.Left(inpTekst(x).Tekst + Space(40), 40)
            x = x + 1
        Loop Until x > 20
        Me.Close()
    End Sub

    Private Sub FrmKaart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
End Class
