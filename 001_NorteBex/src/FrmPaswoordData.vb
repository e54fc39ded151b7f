''' <summary>
''' Asks for a password in a masked field.
''' </summary>
Public Class FrmPaswoordData

    ''' <summary>
    ''' Shows the dialog with titel as its caption. True only when OK is given and the typed text
    ''' equals paswoord exactly (case counts); with paswoord Nothing nothing is accepted.
    ''' </summary>
    Public Function start(ByVal titel As String, ByVal paswoord As String) As Boolean
        Text = titel & ""
        ActiveControl = inpPaswoord
        Dim Gegeven As Boolean = ShowDialog() = DialogResult.OK
        Dim Getypt As String = inpPaswoord.Tekst
        Dispose()
        Return Gegeven AndAlso paswoord IsNot Nothing AndAlso String.Equals(Getypt, paswoord, StringComparison.Ordinal)
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
    End Sub

End Class
