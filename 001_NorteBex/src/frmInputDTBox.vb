''' <summary>
''' Shows a modal prompt dialog around InputDT1 and returns the control's text after the form
''' closes.
''' </summary>
Public Class frmInputDTBox

    Public Function Antwoord(ByVal NaamBox As String, ByVal Prompt As String, ByVal Vraag As String, ByVal Ingave As String, ByVal LengteAntwoord As Short, ByVal VoorstelAntwoord As String, ByVal paswoord As Boolean) As String
        lblPrompt.Text = Prompt
        InputDT1.LabelNaam = Vraag
        InputDT1.TekstLengte = LengteAntwoord
        InputDT1.TekstIngave = Ingave
        InputDT1.Tekst = VoorstelAntwoord
        InputDT1.Focus()
        If paswoord = True Then InputDT1.TekstPaswoord = "*"c
        Me.Width = lblPrompt.Width + 50
        ' Width is label plus 50 but at least control plus 100: label 200, control 300 gives 400.
        If Me.Width < (InputDT1.Width + 100) Then Me.Width = (InputDT1.Width + 100)
        Me.Height = lblPrompt.Height + 100
        Me.Text = NaamBox
        ' Blocks until closed, by OK or otherwise, so the return reads the final text.
        Me.ShowDialog()
        Return InputDT1.Tekst
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub


End Class
