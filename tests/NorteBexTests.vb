Imports NorteBex

''' <summary>NorteBex: the input checks, the controls and the dialogs, through their own code.</summary>
Public Class NorteBexTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each Fact, so each test gets its own DtDll, used
    ''' only for its checking and formatting functions.
    ''' </summary>
    Private ReadOnly Dt As New DtDll

    <Fact>
    Public Sub LetterTestKeepsOnlyTheKeysOfTheInputCode()
        ' LetterTest returns the key code to keep, or 0 to drop the key; under the digit mask
        ' "1234567890" a letter is dropped and a digit comes back unchanged.
        Assert.Equal(0S, Dt.LetterTest(AscW("a"c), "1234567890"))
        Assert.Equal(CShort(AscW("7"c)), Dt.LetterTest(AscW("7"c), "1234567890"))
        Assert.Equal(0S, Dt.LetterTest(AscW("x"c), "N-"))
        Assert.Equal(0S, Dt.LetterTest(AscW("-"c), "L-"))
        ' Under D- a slash comes back as a dash, and under U- a colon comes back as a dot, so
        ' either separator yields the same field text.
        Assert.Equal(CShort(AscW("-"c)), Dt.LetterTest(AscW("/"c), "D-"))
        Assert.Equal(CShort(AscW("."c)), Dt.LetterTest(AscW(":"c), "U-"))
        Assert.Equal(CShort(AscW("v"c)), Dt.LetterTest(AscW("v"c), "MVOmvo"))
        Assert.Equal(0S, Dt.LetterTest(AscW("x"c), "MVOmvo"))
        ' Code 8, the backspace key, passes through under a digit mask so the user can still
        ' erase.
        Assert.Equal(8S, Dt.LetterTest(8, "1234567890"))
    End Sub

    <Fact>
    Public Sub WoordTestChecksAndCompletesTheWholeField()
        ' A variable is passed so WoordTest can write the completed text back into it; the
        ' literals below are only checked.
        Dim Datum As String = "010524"
        Assert.True(Dt.WoordTest(Datum, "D-", 8))
        Assert.Equal("01-05-24", Datum)
        ' Each part must make a real date, so 31 February is refused even though every digit is
        ' allowed.
        Assert.False(Dt.WoordTest("31-02-24", "D-", 8))
        ' A short time is completed: the hour 9 is padded to 09 and the single minute digit 5
        ' becomes 50, giving "09.50".
        Dim Tijd As String = "9.5"
        Assert.True(Dt.WoordTest(Tijd, "U-", 7))
        Assert.Equal("09.50", Tijd)
        ' The minutes may not pass 59 and the hour may not pass 23, so both 13.61 and 25.00 are
        ' refused.
        Assert.False(Dt.WoordTest("13.61", "U-", 7))
        Assert.False(Dt.WoordTest("25.00", "U-", 7))
        Assert.True(Dt.WoordTest("123456789", "L-", 9))
        ' Under L- with length 9 the expected result needs all nine characters, so five digits
        ' fail.
        Assert.False(Dt.WoordTest("12345", "L-", 9))
        Assert.True(Dt.WoordTest("-0502123", "N-", 8))
        ' N- accepts a leading dash before the digits but refuses a dash further in.
        Assert.False(Dt.WoordTest("05-02", "N-", 8))
        Assert.True(Dt.WoordTest("12,50", "B-", 15))
        Assert.False(Dt.WoordTest("X", "MVOmvo", 1))
        ' An empty field counts as valid whatever its code.
        Assert.True(Dt.WoordTest("", "L-", 9))
        Assert.True(Dt.WoordTest("wat dan ook", "A-", 20))
    End Sub

    <Fact>
    Public Sub FnLRCAndEuroGetalFillTheirColumns()
        ' FnLRC trims the text, then pads it to the width: L pads right, R pads left, and C splits
        ' the three spare spaces one left and two right.
        Assert.Equal("ab   ", Dt.FnLRC(" ab ", 5, "L"))
        Assert.Equal("   ab", Dt.FnLRC("ab", 5, "R"))
        Assert.Equal(" ab  ", Dt.FnLRC("ab", 5, "C"))
        ' Text longer than the width is cut to its first characters, even when right aligned.
        Assert.Equal("abc", Dt.FnLRC("abcdef", 3, "R"))
        ' EuroGetal writes the number with a decimal comma and the given decimals: 12.5 becomes
        ' "12,50", then four spaces right align it in 9 columns.
        Assert.Equal("    12,50", Dt.EuroGetal("12.5", 9, 2, "R"))
        ' 3.14159 rounded to four decimals is 3,1416, left aligned in 7 columns with one trailing
        ' space.
        Assert.Equal("3,1416 ", Dt.EuroGetal(" 3,14159", 7, 4, "L"))
        ' An empty value is written as 0.
        Assert.Equal("  0", Dt.EuroGetal("", 3, 0, "R"))
    End Sub

    ''' <summary>A form of the given controls, shown, with the first one active.</summary>
    Private Function Venster(ByVal ParamArray Velden() As Control) As Form
        Dim Frm As New Form
        Frm.Controls.AddRange(Velden)
        ' Each control is placed 5 pixels below the one before it, so none overlaps another.
        For i As Integer = 1 To Velden.Length - 1
            Velden(i).Top = Velden(i - 1).Bottom + 5
        Next
        ' The form is shown before a control is made active, so a later change of ActiveControl
        ' runs the real focus and validation events.
        Frm.Show()
        Frm.ActiveControl = Velden(0)
        Return Frm
    End Function

    <Fact>
    Public Sub InputDTRefusesABadDateAndKeepsTheFocus()
        Dim Datum As New InputDT With {.TekstIngave = "D-"}
        Dim Ander As New TextBox
        Using Frm As Form = Venster(Datum, Ander)
            Datum.Tekst = "31-02-24"
            ' Moving the focus away makes the field check itself; a refused date keeps the focus
            ' on the InputDT or on an inner control of it, hence the Contains check.
            Frm.ActiveControl = Ander
            Assert.True(Frm.ActiveControl Is Datum OrElse Datum.Contains(Frm.ActiveControl))
            Datum.Tekst = "010524"
            Frm.ActiveControl = Ander
            Assert.Same(Ander, Frm.ActiveControl)
            ' The accepted date is completed as the focus leaves.
            Assert.Equal("01-05-24", Datum.Tekst)
        End Using
    End Sub

    <Fact>
    Public Sub MenusReturnTheChosenNumberOrNoneWhenClosed()
        Dim Menu As New MenuDll With {.Menu = "Nieuw,Wijzigen,Einde", .MenuKeuzeVragen = True}
        Dim Leesbaar As Boolean
        ' BijDialoog starts its timer before the modal call below, so the action runs from the
        ' dialog's own message loop once the dialog is shown.
        Omgeving.BijDialoog(Of FrmMenuMidden)(Sub(Frm)
                                                  ' Without colours set, the text differs from the background.
                                                  Leesbaar = Frm.ForeColor <> Frm.BackColor
                                                  ' The second button is clicked and MenuKeuze becomes
                                                  ' 2, so choices count from 1.
                                                  CType(Frm.panKnoppen.Controls(1), Button).PerformClick()
                                              End Sub)
        Menu.SchermMenuMidden(Menu)
        Assert.Equal(2S, Menu.MenuKeuze)
        Assert.True(Leesbaar)
        ' Closing the menu without a choice leaves MenuKeuze at 0.
        Omgeving.BijDialoog(Of FrmMenuOnder)(Sub(Frm) Frm.Close())
        Menu.SchermMenuOnder(Menu)
        Assert.Equal(0S, Menu.MenuKeuze)
    End Sub

    <Fact>
    Public Sub QuestionDialogReturnsItsAnswersOrCancels()
        Dim Vragen As New VragenDll With {.Vragen = "Naam,Datum", .Ingave = "A-,D-,", .LengteAntwoorden = "2008"}
        Dim Tekst() As String = {"Jan", "010524"}
        ' btnKnop3 confirms the answers; the date answer comes back completed.
        Omgeving.BijDialoog(Of FrmVragenDll)(Sub(Frm) Frm.btnKnop3.PerformClick())
        Vragen.SchermVragen(Vragen, Tekst)
        Assert.False(Vragen.Annuleren)
        Assert.Equal({"Jan", "01-05-24"}, Tekst)
        Tekst = {"Piet", "31-02-24"}
        Dim BleefOpen As Boolean
        Omgeving.BijDialoog(Of FrmVragenDll)(Sub(Frm)
                                                 Frm.btnKnop3.PerformClick()
                                                 ' A refused date keeps the dialog open after
                                                 ' confirming; btnKnop2 then cancels and the answers
                                                 ' are left as they were.
                                                 BleefOpen = Frm.Visible
                                                 Frm.btnKnop2.PerformClick()
                                             End Sub)
        Vragen.SchermVragen(Vragen, Tekst)
        Assert.True(BleefOpen)
        Assert.True(Vragen.Annuleren)
        Assert.Equal("Piet", Tekst(0))
    End Sub

    <Fact>
    Public Sub InputBoxAndPasswordReturnWhatWasTyped()
        Omgeving.BijDialoog(Of frmInputDTBox)(Sub(Frm)
                                                  Frm.InputDT1.Tekst = "BE123"
                                                  Frm.btnOK.PerformClick()
                                              End Sub)
        ' Antwoord shows the box modally and returns what InputDT1 holds when OK is clicked.
        Assert.Equal("BE123", New frmInputDTBox().Antwoord("Ring", "Welke ring?", "Ring :", "A-", 12, "", False))
        Omgeving.BijDialoog(Of FrmPaswoordData)(Sub(Frm)
                                                    Frm.inpPaswoord.Tekst = "geheim"
                                                    Frm.btnOK.PerformClick()
                                                End Sub)
        ' start returns True when the typed text equals the given password; with Nothing given and
        ' nothing typed it returns False.
        Assert.True(New FrmPaswoordData().start("Paswoord", "geheim"))
        Omgeving.BijDialoog(Of FrmPaswoordData)(Sub(Frm) Frm.btnOK.PerformClick())
        Assert.False(New FrmPaswoordData().start("Paswoord", Nothing))
    End Sub

    <Fact>
    Public Sub DtGridRefusesABadCellAndCompletesAGoodOne()
        Dim Grid As New dtGrid
        Grid.Columns.Add("Datum", "Datum")
        ' The Tag holds the column's settings, among them the D- code its cells are checked with.
        Grid.Columns(0).Tag = "008,l,D-"
        Grid.Rows.Add()
        Dim Gezien As Integer = 0
        AddHandler Grid.dgCellValidated, Sub(sender, e) Gezien += 1
        Using Frm As Form = Venster(Grid)
            Grid.init()
            Grid.CurrentCell = Grid.Item(0, 0)
            Grid.BeginEdit(True)
            Grid.EditingControl.Text = "31-02-24"
            ' A refused value makes EndEdit return False, leaving the cell in edit mode for the
            ' next try.
            Assert.False(Grid.EndEdit())
            Grid.EditingControl.Text = "010524"
            Assert.True(Grid.EndEdit())
            Assert.Equal("01-05-24", Grid.Item(0, 0).Value)
            ' dgCellValidated is raised once, for the accepted value only.
            Assert.Equal(1, Gezien)
        End Using
    End Sub

    <Fact>
    Public Sub MaakArrayPlacesACopyOfTheExampleField()
        Dim Voorbeeld As New InputDT With {.LabelNaam = "Veld :", .TekstIngave = "L-", .TekstLengte = 9}
        Dim Paneel As New Panel With {.Height = 300}
        Paneel.Controls.Add(Voorbeeld)
        ' The copy of the example field goes into the same panel, keeps its input settings and
        ' lies below the example.
        Dim Kopie As InputDT = New modMaakarray().MaakArray(Paneel, Voorbeeld, 1)
        Assert.Same(Paneel, Kopie.Parent)
        Assert.Equal("L-", Kopie.TekstIngave)
        Assert.Equal(9S, Kopie.TekstLengte)
        Assert.True(Kopie.Top >= Voorbeeld.Bottom)
    End Sub

    <Fact>
    Public Sub RichTextBoxMenuCopiesAndPastes()
        Dim Tekst As New dtRichtTextBox.dtRichTextBox With {.Text = "duif"}
        Using Frm As Form = Venster(Tekst)
            Tekst.SelectAll()
            ' The second menu item copies the selection and the third pastes it at the caret,
            ' placed at the end.
            Tekst.ContextMenuStrip.Items(1).PerformClick()
            Tekst.Select(Tekst.TextLength, 0)
            Tekst.ContextMenuStrip.Items(2).PerformClick()
            ' TrimEnd keeps trailing whitespace of the box out of the comparison.
            Assert.Equal("duifduif", Tekst.Text.TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub TekenAndTekenClassDrawTheirShapes()
        Dim Vorm As New Teken With {.Tekening = Teken.dtTekening.Rechthoek, .LijnColor = Color.Red, .OpvullingColor = Color.Red, .Size = New Size(40, 40)}
        Dim Doek As New Panel With {.Size = New Size(60, 60), .BackColor = Color.White}
        Using Frm As Form = Venster(Vorm, Doek)
            ' DoEvents lets the new form paint; Refresh then paints Vorm at once, so the screen
            ' shows the shape before it is read.
            Application.DoEvents()
            Vorm.Refresh()
            Dim Klasse As New TekenClass With {.Tekening = TekenClass.dtTekening.Rechthoek, .LijnColor = Color.Blue, .OpvullingColor = Color.Blue, .LijnDikte = 1}
            ' TekenClass draws on Doek itself, from the point 10,10, so 20,20 lies inside the
            ' shape and 50,50 keeps the white background.
            Klasse.Teken(Doek, 10, 10, 30, 30)
            Assert.Equal(Color.Red.ToArgb, Scherm(Vorm, 20, 20).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, Scherm(Doek, 20, 20).ToArgb)
            Assert.Equal(Color.White.ToArgb, Scherm(Doek, 50, 50).ToArgb)
        End Using
    End Sub

    ''' <summary>The colour on the screen at a point of a control.</summary>
    Private Function Scherm(ByVal Ctl As Control, ByVal x As Integer, ByVal y As Integer) As Color
        Using Beeld As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(Beeld)
                ' CopyFromScreen reads real screen pixels, so the form must be shown and not
                ' covered when a colour is read.
                g.CopyFromScreen(Ctl.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            End Using
            Return Beeld.GetPixel(0, 0)
        End Using
    End Function

End Class
