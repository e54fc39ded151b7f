''' <summary>
''' Photo-picking dialog: Start sets captions and help topic, shows the form modally and returns
''' Filenaam. Opening a file stores and previews its path; Cancel returns "", Clear returns
''' "nothing", and OK or closing the window returns the last pick, or Nothing if none was made.
''' </summary>
Public Class FrmSelecteerFoto
    Private Filenaam As String
    Private Sub Taalzetter()
        Me.Text = InitPedigree.trimTaal("Opzoeken foto\Chercher foto", Init.Taalcode)
        btnOpen.Text = InitPedigree.trimTaal("Opzoeken\Chercher", Init.Taalcode)
        btnWissen.Text = InitPedigree.trimTaal("Wissen\Effacer", Init.Taalcode)
        btnAnnuleren.Text = InitPedigree.trimTaal("Annuleren\Annuler", Init.Taalcode)
        InitPedigree.DthokbeheerHelp.SetHelpNavigator(Me, Windows.Forms.HelpNavigator.TopicId)
        InitPedigree.DthokbeheerHelp.SetHelpKeyword(Me, 18)
    End Sub

    Public Function Start() As String
        Taalzetter()
        Me.ShowDialog()
        ' ShowDialog blocks until the form closes, so Filenaam is read here after FormClosed has
        ' already disposed the form.
        Return Filenaam
    End Function

    Private Sub FrmSelecteerFoto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim dia As OpenFileDialog
        dia = New OpenFileDialog
        dia.RestoreDirectory = True
        dia.Filter = "(foto)|*.jpg;*.jpeg;*.bmp"
        dia.ShowDialog()
        ' A cancelled file dialog gives "", which leaves any earlier pick in place.
        If dia.FileName.Trim <> "" Then : Filenaam = dia.FileName : picFoto.Load(Filenaam) : End If
        dia.Dispose()
    End Sub

    Private Sub btnAnnuleren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuleren.Click
        Filenaam = ""
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnWissen_Click(sender As Object, e As EventArgs) Handles btnWissen.Click
        ' The literal "nothing" lets the caller tell a request to remove the photo apart from a
        ' cancel, which returns "".
        Filenaam = "nothing"
        Me.Close()
    End Sub
End Class
