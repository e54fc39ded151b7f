''' <summary>
''' Holds the program-wide settings, license fields and lookup arrays, and the helpers that pick the
''' Dutch or French half of a two-language label. trimTaal does that choice: the label table, sex
''' codes and yes/no codes all pass their "Dutch\French" strings through it with the current
''' Taalcode. IsLicentieOK derives a code from a name, compares it with an entered code and sets
''' DemoVersie as a side effect. MaakRing and VulRingnummer format ring numbers, and VulRingnummer
''' keeps the last ring in a private field so that a short entry completes the previous one.
''' </summary>
Module InitPedigree
    Public HelpBestand As String
    'voor info van toegangscode
    Public Pat As String = ProgrammaPat()
    ' The system's own separator: under Mono, Image.FromFile does not take a backslash for one.
    Public PatFotos As String = Pat & "Fotos" & System.IO.Path.DirectorySeparatorChar
    Public DataBestand As String = "pedigree.mdb"
    Public DthokbeheerHelp As New HelpProvider
    Public Logo As String = "(c)2026 Data Technology Zalvinix"
    Public Versie As String = "(c)2026  26.0.0   01-01-2026"
    Public VersieJaar As String = "2026"
    Public DemoVersie As Boolean = True
    Public Paramet(10) As Double
    Public ParaBool(20) As Boolean
    Public TekstPedigree(10) As String
    Public FotoPedigree(5) As String
    Public ParametVrij(5) As String
    Public LicentieNaam As String
    Public LicentieAdres As String
    Public LicentieGemeente As String
    Public LicentieTelefoon As String
    Public LicentieNationaalNummer As String
    Public LicentieEmailadres As String
    Public LicentieLicentie As String
    Public LicentieTaal As String

    Public LicentieVersie As String
    '........................................
    Public StartOK As Boolean = False
    '
    Public Sub ZetVeldenPedigree(ByRef vVeldPedigree As String())
        ' Fills indexes 1 to 25 and leaves index 0 alone, so the caller's array needs an upper
        ' bound of at least 25; indexes 3 and 25 get the same label, as do 15 and 17.
        vVeldPedigree(1) = trimTaal("Ringnummer\Bague", Taalcode)
        vVeldPedigree(2) = trimTaal("Naam\Nom.", Taalcode)
        vVeldPedigree(3) = trimTaal("Geslacht\Sexe", Taalcode)
        vVeldPedigree(4) = trimTaal("Kleur\Couleur", Taalcode)
        vVeldPedigree(5) = trimTaal("Vader\Père", Taalcode)
        vVeldPedigree(6) = trimTaal("Moeder\Mère", Taalcode)
        vVeldPedigree(7) = trimTaal("Prestatie 1\Prestation 1", Taalcode)
        vVeldPedigree(8) = trimTaal("Prestatie 2\Prestation 2", Taalcode)
        vVeldPedigree(9) = trimTaal("Prestatie 3\Prestation 3", Taalcode)
        vVeldPedigree(10) = trimTaal("Prestatie 4\Prestation 4", Taalcode)
        vVeldPedigree(11) = trimTaal("Prestatie 5\Prestation 5", Taalcode)
        vVeldPedigree(12) = trimTaal("Prestatie 6\Prestation 6", Taalcode)
        vVeldPedigree(13) = trimTaal("Prestatie 7\Prestation 7", Taalcode)
        vVeldPedigree(14) = trimTaal("Verkocht\Cédè à", Taalcode)
        vVeldPedigree(15) = trimTaal("Datum\Date", Taalcode)
        vVeldPedigree(16) = trimTaal("Aangekocht\Acheté", Taalcode)
        vVeldPedigree(17) = trimTaal("Datum\Date", Taalcode)
        vVeldPedigree(18) = trimTaal("Eigen kweek\Propre elévage", Taalcode)
        vVeldPedigree(19) = trimTaal("Op hok\Au pigeonnier", Taalcode)
        vVeldPedigree(20) = trimTaal("Kweekduif\Pigeon elévage", Taalcode)
        vVeldPedigree(21) = trimTaal("Land\Pays code", Taalcode)
        vVeldPedigree(22) = trimTaal("Foto 1\Foto 1", Taalcode)
        vVeldPedigree(23) = trimTaal("Foto 2\Foto 2", Taalcode)
        vVeldPedigree(24) = trimTaal("Info\Info", Taalcode)
        vVeldPedigree(25) = trimTaal("Geslacht\Sexe", Taalcode)
    End Sub

    Public Function GeslachtsCode(ByVal vVar As Short) As String
        ' Any value other than 1 or 2, zero included, returns the untranslated "Nihil".
        GeslachtsCode = "Nihil"
        If vVar = 1 Then GeslachtsCode = trimTaal("Duiver\Masculin", Taalcode)
        If vVar = 2 Then GeslachtsCode = trimTaal("Duivin\Féminin", Taalcode)
    End Function
    Public Function JaNeeCode(ByVal vVar As Boolean) 'boolean (true or false)  J of O  or E 
        ' No return type is declared, so the result is an Object holding a string: "N" for False,
        ' and "J" or "O" for True, depending on the language.
        JaNeeCode = "N"
        If vVar Then JaNeeCode = trimTaal("J\O", Taalcode)
    End Function
    '
    Public Function trimTaal(ByVal zin As String, Optional ByVal vTaal As String = "") As String
        Dim pos As Short
        Dim enkeltaal As String
        trimTaal = zin
        ' A string without a backslash is returned unchanged. A non-blank vTaal overrides Taalcode
        ' and is uppercased. N, O, E or a blank code takes the text before the backslash. F takes
        ' the text after it, or the first half when that text is blank. Any other code returns the
        ' whole string. Example: "Vader\Père" with "F" gives "Père".
        pos = InStr(zin, "\")
        enkeltaal = Taalcode
        If vTaal.Trim <> "" Then enkeltaal = vTaal.ToUpper
        If pos = 0 Then Exit Function
        If enkeltaal = "N" Or Trim(enkeltaal) = "" Or Trim(enkeltaal) = "O" Or Trim(enkeltaal) = "E" Then
            trimTaal = Left(zin, pos - 1)
        End If
        If enkeltaal = "F" Then
            trimTaal = Mid(zin, pos + 1)
            If Trim(trimTaal) = "" Then trimTaal = Left(zin, pos - 1)
        End If
    End Function
    Public Function IsLicentieOK(ByVal vVar As String, ByVal vCode As String) As Boolean
        IsLicentieOK = False
        Dim Code As String = ""
        Dim L As String
        Dim C As String
        Dim Dummy As Integer
        ' The name is padded or cut to 30 uppercase characters, and the loop reads the characters
        ' at positions 1, 4, ... 22, eight in all. Each character code is halved and rounded down,
        ' then multiplied by its position and by 17, and the last two digits are appended, which
        ' gives a 16-character code. Example: "A" at position 1 gives 32 * 1 * 17 = 544, so "44".
        vVar = Left(vVar + Space(30), 30).ToUpper
        For Dummy = 1 To 24 Step 3
            C = Asc(Mid(vVar, Dummy, 1))
            C = Int(C / 2) * Dummy * 17
            L = Str(C)
            Code = Code & Right(L, 2)
        Next
        If Code = vCode Then IsLicentieOK = True

        ' DemoVersie is set here as a side effect: it becomes False only when the codes match and
        ' the computed code is not this fixed value.
        If Trim(Code) = "7876463019526884" Or Not IsLicentieOK Then
            DemoVersie = True
        Else
            DemoVersie = False
        End If
    End Function
    '
    Public Function MaakRing(ByVal vRingnummer As String) As String
        ' Val reads leading digits only, so a ring that starts with a letter, is zero or is blank
        ' comes back unchanged. Otherwise a dash goes after the first two characters unless one is
        ' already at position 3, and the result is padded or cut to 12. Example: "1234567" gives
        ' "12-34567" followed by four spaces.
        If Val(vRingnummer) <= 0 Then Return vRingnummer
        If vRingnummer.Trim = "" Then Return vRingnummer
        If InStr(vRingnummer, "-") <> 3 Then vRingnummer = Left(vRingnummer, 2) + "-" + Mid(vRingnummer, 3)
        vRingnummer = Left(vRingnummer + Space(12), 12)
        Return vRingnummer
    End Function
    '
    Private Ringnummer As String
    ''' <summary>
    ''' The private Ringnummer keeps the last ring between calls, and when there is none, 10 spaces
    ''' stand in for it. A trimmed entry of 1 to 8 characters replaces the right end of that ring:
    ''' the previous ring "12-3456789" and the entry "99" give "12-34567" + "99" = "12-3456799". A
    ''' blank entry clears the stored ring. The stored copy gets a dash after two characters if it
    ''' has none, but the caller receives the value without that dash.
    ''' </summary>
    Public Function VulRingnummer(ByVal vRingnummer As String) As String
        'geen ring inbrengen
        Dim lRingnr As Short
        If Trim(vRingnummer) <> "" And Len(Trim(vRingnummer)) < 9 Then
            If Trim(Ringnummer) = "" Then
                Ringnummer = Space(10)
            End If
            lRingnr = Len(Trim(vRingnummer))
            vRingnummer = Left(Ringnummer, 10 - lRingnr) + Trim(vRingnummer)
        End If
        Ringnummer = Left(vRingnummer + Space(10), 10)
        If InStr(Ringnummer, "-") = 0 And Trim(Ringnummer) <> "" Then Ringnummer = Left(Ringnummer, 2) + "-" + Mid(Ringnummer, 3, 7)
        Return vRingnummer
    End Function
End Module
