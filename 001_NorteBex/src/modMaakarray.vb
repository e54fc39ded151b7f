''' <summary>
''' Makes InputDT fields at run time after an example field, as a control array would.
''' </summary>
Public Class modMaakarray

    ''' <summary>
    ''' A new InputDT with the example's label, input code, length, fonts, colours, borders, size
    ''' and key handling, visible and without text. It is named after the example with the index
    ''' in place of its trailing digits (inpTekst0 gives inpTekst3 for index 3), put in the
    ''' container Index rows below the example and given the tab index after the example's.
    ''' </summary>
    Public Function MaakArray(ByVal container As Control, ByVal voorbeeld As InputDT, ByVal index As Short) As InputDT
        Dim Veld As New InputDT
        With Veld
            .Name = voorbeeld.Name.TrimEnd("0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c) & index
            .Font = voorbeeld.Font
            .AutoReSize = voorbeeld.AutoReSize
            .KeyEnterRaise = voorbeeld.KeyEnterRaise
            .LabelNaam = voorbeeld.LabelNaam
            .LabelFont = voorbeeld.LabelFont
            .LabelBackColor = voorbeeld.LabelBackColor
            .LabelForeColor = voorbeeld.LabelForeColor
            .LabelBorderStyle = voorbeeld.LabelBorderStyle
            .TekstIngave = voorbeeld.TekstIngave
            .TekstLengte = voorbeeld.TekstLengte
            .TekstFont = voorbeeld.TekstFont
            .TekstBackColor = voorbeeld.TekstBackColor
            .TekstForeColor = voorbeeld.TekstForeColor
            .TekstEditColor = voorbeeld.TekstEditColor
            .TekstBorderStyle = voorbeeld.TekstBorderStyle
            .TekstAlignment = voorbeeld.TekstAlignment
            .TekstOverschrijven = voorbeeld.TekstOverschrijven
            .TekstTestIngave = voorbeeld.TekstTestIngave
            .TekstPaswoord = voorbeeld.TekstPaswoord
            .TekstEnabled = voorbeeld.TekstEnabled
            .Size = voorbeeld.Size
            .Location = New Point(voorbeeld.Left, voorbeeld.Top + index * voorbeeld.Height)
            .TabIndex = voorbeeld.TabIndex + index
        End With
        container.Controls.Add(Veld)
        Return Veld
    End Function

End Class
