' Works out speeds for a list of times typed into a grid and can print them with the owner's
' address details. Start sets the captions, fills the night-slot arrays, loads the address record,
' prepares the grid and then shows the form modally. Choosing a release point computes the
' distance from the two sets of coordinates. After that, every validated grid cell recalculates
' all rows. The address fields and slot arrays are form-level state, shared by the calculation and
' the printout.
Imports System.Globalization

Public Class FrmSnelheid
#Region "Module Declarations"
    ''' <summary>
    ''' Set by LeesAdres from the first matching Adres row. They stay Nothing if the record number
    ''' is blank, non-numeric or not found. Wg1/Wg2 go to BerekenAfstand and onto the printout as
    ''' they are.
    ''' </summary>
    Private Naam As String
    Private Adres As String
    Private Gemeente As String
    Private Wg1 As String
    Private Wg2 As String
    Private Afstand As Double
    ''' <summary>
    ''' Taken with Val from the chosen place's basis column, so it stays 0 until a place is picked
    ''' or if that column holds no number.
    ''' </summary>
    Private BasisAfstand As Double
    ''' <summary>
    ''' Filled by Init for indexes 1 to 11 only and passed unchanged to every BerekenSnelheid call.
    ''' </summary>
    Private opsSec(11) As Double
    Private slpSec(11) As Double
    Private tusSec(11) As Double
    ''' <summary>
    ''' Only slots 1, 2, 3 and 30 are ever given texts.
    ''' </summary>
    Private Taal(100) As String
#End Region

    ''' <summary>
    ''' Each text is a backslash-separated pair, and trimTaal picks the part that matches
    ''' Pedigree.Init.Taalcode.
    ''' </summary>
    Private Sub Taalzetter()

        Me.Text = trimTaal("Snelheden uitrekenen\Vitesse", Pedigree.Init.Taalcode)
        btnEinde.Text = trimTaal("Einde\Fin", Pedigree.Init.Taalcode)
        btnAfdruk.Text = trimTaal("Afdruk\Impression", Pedigree.Init.Taalcode)
        btnLosplaats.Text = trimTaal("Losplaats\Lieux de lâcher", Pedigree.Init.Taalcode)
        inpAfstand.LabelNaam = trimTaal("Afstand :\Distance :", Pedigree.Init.Taalcode)
        inpLostijd.LabelNaam = trimTaal("Lostijd : \Heure de lâcher : ", Pedigree.Init.Taalcode)

        Taal(1) = trimTaal("Bestatigd     Snelheid   \Constater      Vitesse   ", Pedigree.Init.Taalcode)
        Taal(2) = trimTaal("Afstand : \Distance : ", Pedigree.Init.Taalcode)
        Taal(3) = trimTaal("Lostijd : \Heure de lâcher : ", Pedigree.Init.Taalcode)
        Taal(30) = trimTaal("Opzoeken\Chercher", Pedigree.Init.Taalcode)

    End Sub
    Private Sub Init()

        Dim i As Short
        Dim dSlp As Double
        Dim dOps As Double
        Dim dTus As Double
        ' Index 0 is never filled. Slot i runs from 22.00 on day i-1 to 05.00 on day i. In seconds
        ' since midnight, slot 1 is 79200 to 104400 and each gap is 86400 -
        ' 79200 + 18000 = 25200.
        For i = 1 To 11
            ' These values do not depend on i, so every pass gets the same results.
            dSlp = UitmaakBerekeningen.TijdNaarSeconden("22.00")
            dOps = UitmaakBerekeningen.TijdNaarSeconden("05.00")
            dTus = 86400# - dSlp + dOps

            ' For i = 2, slpSec is 79200 + 86400 = 165600 and opsSec is 18000 + 172800 = 190800,
            ' still 25200 apart.
            slpSec(i) = dSlp + (i - 1) * 86400
            opsSec(i) = dOps + i * 86400
            tusSec(i) = dTus
        Next i

        ' Binds F1 on this form to a topic in the help file.
        Dim hp As New System.Windows.Forms.HelpProvider
        hp.HelpNamespace = HelpBestand
        hp.SetHelpNavigator(Me, HelpNavigator.Topic)
        hp.SetHelpKeyword(Me, "html\adressen.htm")

    End Sub

    ''' <summary>
    ''' Init must run before the grid can trigger Bereken, because the slot arrays are read there.
    ''' ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Start(vRecordNummer As String)
        Taalzetter()

        Init()
        LeesAdres(vRecordNummer)
        InitGrid()

        Me.ShowDialog()
    End Sub

    Private Sub FrmSnelheid_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself on close, so an instance can't be shown again after Start
        ' returns.
        Me.Dispose()
    End Sub

    Private Sub btnEinde_Click(sender As Object, e As EventArgs) Handles btnEinde.Click
        Me.Close()
    End Sub

    Private Sub LeesAdres(vRecordNummer As String)
        If vRecordNummer.Trim = "" Then Exit Sub
        Dim Sqltxt As String
        Dim lRecord As Long
        ' Parsing to Long first means only a number's invariant-culture text goes into the SQL
        ' string.
        If Not Long.TryParse(vRecordNummer.Trim, lRecord) Then Exit Sub

        Sqltxt = "select * from Adres where recordnummer=" & lRecord.ToString(CultureInfo.InvariantCulture)
        Dim adTable As DataTable = Pedigree.Init.RunQuery(DataBestand, Sqltxt, False, Nothing)
        If adTable.Rows.Count > 0 Then

            Naam = adTable.Rows(0).Item("naam").ToString
            Adres = adTable.Rows(0).Item("adres").ToString
            ' Postcode and town are joined with one space, giving one printable line.
            Gemeente = adTable.Rows(0).Item("postcode").ToString & " " & adTable.Rows(0).Item("gemeente").ToString
            Wg1 = adTable.Rows(0).Item("wgs1").ToString
            Wg2 = adTable.Rows(0).Item("wgs2").ToString


        End If
        adTable = Nothing

    End Sub

    Private Sub btnLosplaats_Click(sender As Object, e As EventArgs) Handles btnLosplaats.Click
        Dim Sqltxt As String
        Dim wgs1 As String
        Dim wgs2 As String

        ' -1 stands for nothing chosen, and Opzoek returns -1 as well when no row is picked.
        Dim intTel As Integer = -1

        Sqltxt = "select * from losplaats order by naam"


        Dim plTable As DataTable = Pedigree.Init.RunQuery(DataBestand, Sqltxt, False, Nothing)

        ' Any other result is used as a row index into plTable.
        intTel = FrmOpzoeken.Opzoek(plTable, "", 1, "05300000000000000000000000000000000000000000000", "LLLLLLLLLLLRLLLLLLll", Taal(30))
        If Not intTel = -1 Then
            btnLosplaats.Text = plTable.Rows(intTel).Item("naam")

            wgs1 = plTable.Rows(intTel).Item("wgs1").ToString
            wgs2 = plTable.Rows(intTel).Item("wgs2").ToString
            BasisAfstand = Val(plTable.Rows(intTel).Item("basis").ToString)

            Afstand = UitmaakBerekeningen.BerekenAfstand(Wg1, Wg2, wgs1, wgs2)
            ' Str$ puts a leading space before positive numbers, and Trim$ removes it.
            inpAfstand.Tekst = Trim$(Str$(Afstand))
            inpLostijd.Focus()

        End If
        plTable = Nothing

    End Sub

    Private Sub InitGrid()

        With Dg
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ScrollBars = ScrollBars.Vertical
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False


            ' Bereken and the print loop both walk rows 0 to 19, so this count must match them.
            .RowCount = 20
            .Enabled = True
            .ColumnCount = 2
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .EditMode = DataGridViewEditMode.EditOnEnter
            .DefaultCellStyle.SelectionBackColor = Color.White
            .FitLaatsteKolom = True


            .DefaultCellStyle.Font = New Font("courier new", 9)
            .BackgroundColor = Color.White

            .Columns(0).Name = trimTaal("Uur\Heure", Pedigree.Init.Taalcode)
            .Columns(0).Width = 75

            .Columns(0).Tag = "007,l,U-"
            .Columns(1).Name = trimTaal("Snelheid\Vitesse", Pedigree.Init.Taalcode)
            .Columns(1).ReadOnly = True
            .Enabled = True
            .init()
            Dim i As Integer
            For i = 0 To 19
                ' Every cell starts as an empty string rather than Nothing, which the ToString
                ' calls in btnAfdruk_Click rely on.
                Dg.Item(0, i).Value = ""
                Dg.Item(1, i).Value = ""
            Next

        End With


    End Sub


    ''' <summary>
    ''' One edited cell recomputes all twenty rows, not just its own.
    ''' </summary>
    Private Sub Dg_dgCellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Dg.dgCellValidated

        Bereken()

    End Sub

    Private Sub Bereken()
        Dim i As Short

        i = 0
        Do
            If Trim(Dg.Item(0, i).Value) <> "" Then
                ' Re-read from the text box every time, so a distance typed by hand replaces the
                ' one computed from coordinates.
                Afstand = Val(inpAfstand.Tekst)

                Dim Dag As Double = 1
                Dim Snel As Double = 0
                ' Each row is worked out on its own from the release time, both distances, that
                ' row's time and the three slot arrays.
                Dim snelheid As String = UitmaakBerekeningen.BerekenSnelheid(inpLostijd.Tekst, Afstand, BasisAfstand, Dg.Item(0, i).Value, 1, slpSec, opsSec, tusSec, Dag, Snel)

                Dg.Item(1, i).Value = snelheid


            Else
                ' Rows with no time have their old speed cleared.
                Dg.Item(1, i).Value = ""
            End If
            i = i + 1
        Loop While i <= 19
        Application.DoEvents()
    End Sub

    Private Sub btnAfdruk_Click(sender As Object, e As EventArgs) Handles btnAfdruk.Click
        Dim i As Integer
        Dim nRij As Integer
        Dim Lijn As String
        Dim Tekst As String

        ' Recomputing first makes the printed speeds match the inputs as they are now.
        Bereken()

        Pedigree.Init.Printer.PrintAction = Drawing.Printing.PrintAction.PrintToPrinter
        Pedigree.Init.Printer.FontName = "Courier New"
        Pedigree.Init.Printer.CurrentX = 0
        Pedigree.Init.Printer.CurrentY = 0
        Pedigree.Init.Printer.Orientation = Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants.vbPRORPortrait
        Pedigree.Init.Printer.FontBold = True


        ' Builds the header line from the chosen place, the distance and the release time.
        Tekst = Taal(1) & btnLosplaats.Text & "   " &
            Taal(2) & inpAfstand.Tekst & "   " &
            Taal(3) & inpLostijd.Tekst

        Printen(Naam, 1, 2, 12)

        Printen(Adres, 2.5, 2, 12)

        Printen(Gemeente, 4, 2, 12)

        Lijn = Wg1 & "/" & Wg2
        Printen(Lijn, 5.5, 2, 12)

        Lijn = New String("-"c, 91)
        Printen(Lijn, 7, 2, 10)

        Printen(Tekst, 8, 2, 10)

        Lijn = New String("-"c, 91)
        Printen(Lijn, 9, 2, 10)

        nRij = 10

        For i = 0 To 19
            Tekst = ""
            ' Rows without a time are skipped and nRij only advances on printed rows, so the
            ' printed lines have no gaps.
            If Dg.Item(0, i).Value.ToString.Trim <> "" Then
                Tekst = Tekst & Dg.Item(0, i).Value.ToString.PadRight(10) & Dg.Item(1, i).Value.ToString.PadLeft(12)
                Printen(Tekst, nRij, 2, 10)
                nRij = nRij + 1


            End If
        Next
        Lijn = New String("-"c, 91)
        ' This closing rule goes directly below the last printed row.
        Printen(Lijn, nRij, 2, 10)
        Pedigree.Init.Printer.EndDoc()

    End Sub

    ''' <summary>
    ''' Rows and columns are 1-based. Row 1 gives Y 0 and row 2.5 gives Y 270. Column 2 gives X 100.
    ''' A zero leaves that coordinate where it was.
    ''' </summary>
    Private Sub Printen(ByRef Tekst As String, ByRef Rij As Double, ByRef Kol As Double, ByRef Fontgrote As Double)

        Pedigree.Init.Printer.FontSize = Fontgrote

        If Rij <> 0 Then Pedigree.Init.Printer.CurrentY = (Rij * 180) - 180
        If Kol <> 0 Then Pedigree.Init.Printer.CurrentX = (Kol * 100) - 100
        Pedigree.Init.Printer.Print(Tekst)

    End Sub

End Class
