''' <summary>
''' Does race-result arithmetic on clock times, which are held both as seconds and as "HH.MMSST"
''' strings. TijdNaarSeconden and SecondenNaarTijd convert between the two forms. The
''' clock-correction, speed and payout routines parse with the first, compute in seconds counted
''' from the start of the first flight day, and format back with the second. BerekenSnelheid and
''' UurUitbetalenTot take night stops into account: the first gets them through arrays from the
''' caller, the second reads them from the paramet table. Distance and zone come from coordinates
''' given as degree-minute-second strings, while the entry helpers keep the previous ring, rubber
''' ring and time in private fields so that each call completes the value from the call before.
''' </summary>
Module UitmaakBerekeningen

    Public Function BerekenCoef(ByVal AantalDuiven As Double, ByVal Plaats As Double) As Double
        Dim coef As Double
        BerekenCoef = 0
        'uitmaakcoëfficient=plaats/aantalduiven*100
        If AantalDuiven = 0 Or Plaats = 0 Then Exit Function
        ' CSng rounds the ratio to single precision before it is scaled, and the last step rounds
        ' to four decimals. Example: place 3 of 7 gives 0.4285714, then 42.85714, then 42.8571. A
        ' zero count or a zero place returns 0.
        coef = CSng(Plaats / AantalDuiven)
        coef = coef * 100
        BerekenCoef = Int((coef * 10000) + 0.5) / 10000
    End Function
    Public Function DagVerschil(ByVal vDatum1 As String, ByVal vDatum2 As String) As Long
        ' The strings are converted to dates using the current culture, and the result is positive
        ' when vDatum2 is the later date.
        Return DateDiff("d", vDatum1, vDatum2)
    End Function
    Public Function TijdNaarSeconden(ByVal Tijd As String) As Double
        'Input  : 13.45.22,2 of 13.45.22,2
        'Resultaat :5500,23 (totalaal seconden)
        Dim H, M, S, T As Double
        ' The positions are fixed: hours at 1-2, minutes at 4-5, seconds at 6-7 and tenths at 8,
        ' with position 3 skipped as the separator. The padding lets a short string read zero for
        ' its missing tail. Example: "13.45222" gives 13*3600 + 45*60 + 22 + 0.2 = 49522.2, and
        ' the default "12.0000" gives 43200.
        Tijd = Left(Tijd + Space(9), 9)
        H = Val(Mid(Tijd, 1, 2))
        M = Val(Mid(Tijd, 4, 2))
        S = Val(Mid(Tijd, 6, 2))
        T = Val(Mid(Tijd, 8, 1))
        Return (H * 3600) + (M * 60) + S + (T / 10)
    End Function
    Public Function SecondenNaarTijd(ByVal TotSec As Double, ByRef Dag As Double) As String
        Dim SecDag, SecU, SecM, SecS, Dz As Double
        SecondenNaarTijd = ""
        SecDag = 86400
        ' Dag is the number of whole days before the time. An exact multiple of 86400 stays on the
        ' earlier day, so 86400 gives Dag 0 and "24.00000", and 0 gives Dag -1 and "24.00000".
        Dag = Int(TotSec / SecDag)
        If TotSec / SecDag = Int(TotSec / SecDag) Then Dag = Dag - 1
        SecU = Int((TotSec - (Dag * SecDag)) / 3600)
        SecM = Int((TotSec - (Dag * SecDag) - (SecU * 3600)) / 60)
        SecS = Int(TotSec - (Dag * SecDag) - (SecU * 3600) - (SecM * 60))
        'deel van seconden (bv 4 op 4,5 secs)
        Dz = Int(((TotSec - Int(TotSec)) * 10) + 0.499)
        ' Adding 100 or 10 and taking the characters from position 3 of Str, which starts with a
        ' space, yields zero-padded digits. The output uses the same HH.MMSST layout that
        ' TijdNaarSeconden reads, so 49522.2 gives "13.45222".
        Return Mid(Str(100 + SecU), 3, 2) + "." + Mid(Str(100 + SecM), 3, 2) + Mid(Str(100 + SecS), 3, 2) + Mid(Str(10 + Dz), 3, 1)
    End Function
    Public Function BerekenTijdKlokVerschil(ByVal vMoederklok As String, ByVal vSpelersklok As String) As String
        'Invoer 35.5    'Resultaat (maken tijdsverschil) van oefenvlucht in tijdsduur
        '+13.24,0     'uitvoer string
        BerekenTijdKlokVerschil = ""

        Dim MoederklokSec, SpelersklokSec As Double
        Dim VerschilSecHulp, SecS, SecM, SecU As Double
        Dim Teken As String


        MoederklokSec = TijdNaarSeconden(vMoederklok)
        SpelersklokSec = TijdNaarSeconden(vSpelersklok)
        VerschilSecHulp = SpelersklokSec - MoederklokSec
        ' An empty or zero clock on either side returns "" instead of a difference.
        If SpelersklokSec = 0 Or MoederklokSec = 0 Then Exit Function
        Teken = "+"
        If VerschilSecHulp < 0 Then Teken = "-"
        VerschilSecHulp = Math.Abs(VerschilSecHulp)

        BerekenTijdKlokVerschil = "+00.00"
        'aantal seconden
        SecU = Int(VerschilSecHulp / 3600)
        SecM = Int((VerschilSecHulp - (SecU * 3600)) / 60)
        SecS = Int(VerschilSecHulp - (SecU * 3600) - (SecM * 60))
        ' Only minutes and seconds appear in the result: whole hours are left out of the text and
        ' tenths are cut off. Example: a mother clock at 36000 s and a player clock at 36090.5 s
        ' give "+01.30".
        BerekenTijdKlokVerschil = Teken + Mid(Str(100 + SecM), 3, 2) + "." + Mid(Str(100 + SecS), 3, 2)
    End Function
    'uur bestatiging
    Public Function BerekenJuistuur(ByVal vZettijd As String, ByVal vAantalnachten As Short, ByVal vMoederklok As String, ByVal vSpelerklok As String, ByVal vBestatiging As String, ByVal vVuchtdag As Short, ByVal vNeutralNacht As Short) As String
        'INPUT (35.5)  'uitvoer string 33,5
        If Trim(vZettijd) = "" Then vZettijd = "12.0000"
        ' Blank times default to "12.0000", which is 43200 seconds. When the two clocks are equal,
        ' the function simply returns the arrival time reformatted.
        If Trim(vMoederklok) = "" Then vMoederklok = "12.0000"
        If Trim(vSpelerklok) = "" Then vSpelerklok = "12.0000"

        Dim Zettijd As Double 'invoer Zettijd van.15.28,3
        Dim AantalnachtenSec, VerschilSec As Double 'aantal nachten Sec,verschil moeder-en spelersklok sec
        Dim MoederklokSec, SpelersklokSec, Bestatigingsec As Double 'moederklok sec, spelersklok sec, bestatiging sec
        Dim Klassementsec, Juistuursec As Double 'klassement sec, juistuur sec
        Dim AantalnachtenSecDH, Klassenachtsec As Double 'aantalnachten min duurneutralenacht sec
        Dim DagDummy As Double

        'invoer van string naar getal
        Zettijd = TijdNaarSeconden(vZettijd)
        MoederklokSec = TijdNaarSeconden(vMoederklok)
        SpelersklokSec = TijdNaarSeconden(vSpelerklok)
        Bestatigingsec = TijdNaarSeconden(vBestatiging)
        VerschilSec = SpelersklokSec - MoederklokSec
        If VerschilSec = 0 Then
            DagDummy = 0
            Return SecondenNaarTijd(Bestatigingsec, DagDummy)
        End If
        'invoer t.o.v. relatieve klok
        'verschilklok berekenen
        AantalnachtenSec = vAantalnachten * 86400
        ' The clock difference is spread in proportion to elapsed time. Klassementsec runs from
        ' basketing to the player clock reading, and AantalnachtenSecDH runs from basketing to the
        ' arrival, less the neutral nights. The arrival loses VerschilSec times the ratio of the
        ' two, rounded to a tenth. Example: basketing at 72000, one night, no neutral night,
        ' clocks at 64800 and 64810 and arrival at 43200 give 10 * 57600 / 79210, which rounds to
        ' 7.3, so the result is 43192.7, or "11.59527".
        Klassementsec = AantalnachtenSec - Zettijd + SpelersklokSec
        Klassenachtsec = (vAantalnachten * 86400) - (vNeutralNacht * 86400)
        AantalnachtenSecDH = Klassenachtsec - Zettijd + Bestatigingsec
        Juistuursec = Bestatigingsec - Int((VerschilSec * AantalnachtenSecDH / Klassementsec * 10) + 0.5) / 10
        DagDummy = 0
        Return SecondenNaarTijd(Juistuursec, DagDummy)
    End Function
    'snelheid
    Public Function BerekenSnelheid(ByVal Lostijd As String, ByVal Afstand As Double, ByVal Basis As Double, ByVal Bestat As String, ByVal Vluchtdag As Double, ByVal SLPSEC() As Double, ByVal OpsSec() As Double, ByVal TusSec() As Double, ByRef Dag As Double, ByRef Snel As Double) As String
        Dim LosSec, BestatSec, AantalSek, TusSoort, UurKorSec, Dagen As Double
        Dim SnelCharString, Out As String
        Dim Dummy As Integer

        ' Each early exit leaves Snel at 3000 and the text at "     3000.00". This happens when
        ' the distance is below 1, the arrival is not after release on day one, the flight time is
        ' not positive, or the speed is above 3000.
        Snel = 3000
        BerekenSnelheid = "     3000.00"
        If Afstand < 1 Then Exit Function
        SnelCharString = Space(12)
        LosSec = TijdNaarSeconden(Lostijd)
        BestatSec = TijdNaarSeconden(Bestat)
        UurKorSec = 0
        ' TusSoort is the base distance minus the actual distance, divided by 13.333… and rounded
        ' to a tenth, and it is later added as an offset in seconds. Example: Basis 500000 and
        ' Afstand 480000 give 1500.0.
        TusSoort = Int(((Basis - Afstand) / 13.333333333333334 * 10) + 0.499) / 10
        If Vluchtdag = 0 Then Vluchtdag = 1  'niets opgegeven dan stel vluchtdag 1
        ' Arrays are reference types, so this write changes the caller's SLPSEC even though the
        ' array is passed ByVal. Dag goes up to 11 and Dag - 1 down to 0, so SLPSEC, OpsSec and
        ' TusSec need indexes 0 to 11.
        If TusSec(1) = 0 Then SLPSEC(1) = 86400
        If Vluchtdag > 11 Then Vluchtdag = 11 'opgegeven toch maximaal 11 tellen
        Dag = Vluchtdag
        ' Dag stays the one-based flight day, clamped to 1..11, while Vluchtdag becomes the number
        ' of earlier days.
        Vluchtdag = Vluchtdag - 1
        If BestatSec <= LosSec And Vluchtdag = 0 Then Exit Function
        'sluitingstijd=sluitingstijd+aantaldagen*86400
        BestatSec = BestatSec + (Vluchtdag * 86400)
        ' BestatSec now counts from the start of day one. An arrival between that day's closing
        ' time and midnight is moved to the closing time. An arrival early in the day, before the
        ' reopening time, is moved to that reopening.
        If BestatSec > SLPSEC(Dag) And BestatSec <= Dag * 86400 Then BestatSec = SLPSEC(Dag) Else If BestatSec > (Dag - 1) * 86400 And BestatSec < OpsSec(Dag - 1) Then BestatSec = OpsSec(Dag - 1)
        AantalSek = BestatSec
        ' Removing the length of each earlier night leaves only the open time between release and
        ' arrival, while AantalSek keeps the clamped clock time for the branches below.
        For Dummy = 1 To Vluchtdag
            '#== -- correctie voor datum < laatste datum
            BestatSec = BestatSec - TusSec(Dummy)
        Next
        If BestatSec - LosSec < 1 Then Exit Function  'niets ingevuld dan gewoon wissen
        ' This is distance per minute, rounded to four decimals: 480000 over 28800 seconds gives
        ' 1000.
        UurKorSec = Int((((Afstand / (BestatSec - LosSec)) * 60) * 10000) + 0.5) / 10000


        'correctie 001 ivm onherkenbare snelheid bij opleveren < los uur
        If UurKorSec > 3000 Then Exit Function
        ' From 800 up, the speed is returned as text: it is multiplied by 10000, right-aligned in
        ' 11 characters and split into 7 and 4 characters with a dot, so 1000 gives "
        ' 1000.0000".
        If UurKorSec > 799.999999 Then
            SnelCharString = Str(UurKorSec * 10000)
            SnelCharString = Right(Space(11) & SnelCharString, 11)
            Snel = UurKorSec
            Return Left(SnelCharString, 7) & "." & Right(SnelCharString, 4)
        End If
        ' Below 800, a clock time is built instead: the arrival shifted by TusSoort. If the
        ' arrival was moved to closing time, a positive shift starts from the reopening. If it was
        ' moved to the reopening, a shift below 1 starts from the previous closing. Otherwise, a
        ' shift that crosses the closing time or falls before the reopening adds or removes that
        ' night's length, so that the result steps over the night stop.
        If AantalSek = SLPSEC(Dag) Then
            If TusSoort > 0 Then
                AantalSek = OpsSec(Dag) + TusSoort
                UurKorSec = AantalSek
            Else
                AantalSek = SLPSEC(Dag) + TusSoort
                UurKorSec = AantalSek
            End If
        Else
            If AantalSek = OpsSec(Dag - 1) Then
                'ophaalstop
                If TusSoort < 1 Then
                    AantalSek = SLPSEC(Dag - 1) + TusSoort
                    UurKorSec = AantalSek
                Else
                    AantalSek = OpsSec(Dag - 1) + TusSoort
                    UurKorSec = AantalSek
                End If
            Else
                UurKorSec = AantalSek + TusSoort
                If UurKorSec > SLPSEC(Dag) And TusSoort > 0 Then
                    UurKorSec = UurKorSec + TusSec(Dag)
                Else
                    If UurKorSec < OpsSec(Dag - 1) And TusSoort < 1 Then UurKorSec = UurKorSec - TusSec(Dag - 1)
                End If
            End If
        End If
        Out = SecondenNaarTijd(UurKorSec, Dagen)  'dag komt uit secondennaartijd
        ' Example: Out "13.45222" with Dagen 1 gives -134522.2 - 240000 = -374522.2, which
        ' ConValSnelheidStr turns back into text.
        UurKorSec = -(Val(Out) * 10000) + (-240000 * Dagen)
        ' A negative Snel marks that the result is a time, not a speed: -(Dagen * 240000 + HHMMSS.T).
        Snel = UurKorSec
        ' The tenths digit gets a comma in front of it. When night stops exist, the one-based day
        ' and a dash are put in front, and the text is right-aligned in 12 characters, with Dag
        ' set to the zero-based day.
        Out = Left(Out, 7) + "," + Right(Out, 1)
        If TusSec(1) <> 0 Then
            'jullie kunnen zien dat er een snelheid opgestreken is vanwege uur = nachtstop
            Out = Mid(Str(Dagen + 1), 2) & "-" + Out
        End If
        'afpennen string
        BerekenSnelheid = Right(Space(12) + Out, 12)
        Dag = Dagen
    End Function
    ';
    ';   Functieoproep: Afstand(wps1lff,wps2lff,wps1los,wps2los$)
    ';   Opgeroepen Module : wgsdec(a)
    ';
    ';   wps 1 lff  : Wegings Plaats Loslaatplaats  (longitude)
    ';   wps 2 lff  : Wegings Plaats Loslaatplaats  (latitude )
    ';   wps 1 los  : Weging Plaats vluchtplaats    (longitude)
    ';   wps 2 los  : Weging Plaats Lossplaats     (latitude )
    ';   ellipsoide : Gebruikte kaartsysteem  - in dit geval WGS
    ';
    Public Function BerekenAfstand(ByRef Wps1Lff As String, ByRef Wps2Lff As String, ByRef Wps1Los As String, ByRef Wps2Los As String) As Double 'meter ''''''''''''''
        Dim AfstandHulp As Double
        Dim Todegree, Lossingsbreedte, Lossinglengte, Lffbreedte, Lfflengte, BreedMid As Double     'graden
        Dim Ef, B0, Care, l, V, U As Double        ';radialen
        Dim b, Cosd, d As Double
        Const Pi As Double = 3.14159265358979
        Todegree = Pi / 180

        AfstandHulp = 0
        ' A coordinate that is zero or does not start with a number makes the product zero, and
        ' the function then returns 0.
        If Val(Wps1Lff) * Val(Wps2Lff) * Val(Wps1Los) * Val(Wps2Los) <> 0 Then
            'wgs84
            Lfflengte = WgsDec(Wps1Lff)
            Lffbreedte = WgsDec(Wps2Lff)
            Lossinglengte = WgsDec(Wps1Los)
            Lossingsbreedte = WgsDec(Wps2Los)
            Lffbreedte = Lffbreedte * Todegree
            Lfflengte = Lfflengte * Todegree
            Lossingsbreedte = Lossingsbreedte * Todegree
            Lossinglengte = Lossinglengte * Todegree
            ' By these formulas, the Wps1 values act as latitudes: their mean enters Ef, and they
            ' pass through the tangent into U and V. The difference of the Wps2 values, scaled by
            ' Care, is the angle l between the meridians.
            BreedMid = (Lfflengte + Lossinglengte) / 2 '...gemiddelde
            b = (Lossingsbreedte) - (Lffbreedte)   ';=verschil
            Ef = 0.0067394967422767 * Math.Cos(BreedMid) ^ 2
            Care = (1 + Ef) ^ 0.5
            l = Care * b
            B0 = 0.99664718933525
            U = Math.Atan(B0 * Math.Tan(Lfflengte))
            V = Math.Atan(B0 * Math.Tan(Lossinglengte))
            Cosd = Math.Sin(U) * Math.Sin(V) + Math.Cos(U) * Math.Cos(V) * Math.Cos(l)
            ' Atan(-x / Sqrt(1 - x^2)) + 2 * Atan(1) equals Acos(x), so d is the central angle
            ' between the two points times the radius divided by Care, and it is then rounded to a
            ' whole number.
            d = 6378137 / Care * (Math.Atan((-Cosd / Math.Sqrt(1 - Cosd ^ 2))) + 2 * Math.Atan(1))
            AfstandHulp = d
            BerekenAfstand = Int(AfstandHulp + 0.5)
            Exit Function
        End If
    End Function
    Public Function ZoneABC(ByVal wps1 As String, ByVal wps2 As String) As String  'zone A,B of C berekening
        Dim c, LQ, lH As Double
        Dim pa, Zone As Double
        pa = 3.1415926535897
        c = pa / 180
        'berekeningsdata opleveringsplaats
        Dim Olengte, Obreedte As Double
        Olengte = WgsDec(wps1)
        Obreedte = WgsDec(wps2)
        Obreedte = Obreedte * c
        Olengte = Olengte * c
        LQ = 0.845258108
        lH = 0.026553245
        ' The coordinates become an angle in degrees, measured against the fixed point given by LQ
        ' and lH in radians. An angle below 29.9559 gives "A", above 38.9017 gives "C", and
        ' anything else gives "B", while a coordinate that is not positive gives a blank.
        Zone = Math.Atan(Math.Sin(Obreedte - lH) * Math.Cos(Olengte) / (Math.Cos(LQ) * Math.Sin(Olengte) - Math.Sin(LQ) * Math.Cos(Olengte) * Math.Cos(lH - Obreedte)))
        Zone = Zone / c
        ZoneABC = "B"
        If Zone < 29.9559 Then ZoneABC = "A"
        If Zone > 38.9017 Then ZoneABC = "C"
        If Obreedte < 0.00001 Or Olengte < 0.00001 Then ZoneABC = " "
    End Function
    Private Function WgsDec(ByRef A As String) As Double
        'input string uit wgs naar decimale vorm
        'graden, min., sec.

        Dim c As Double     '    graden


        ' The string is read as DDMMSS: two digits of degrees, two of minutes, and the rest as
        ' seconds. For example, "505030" gives 50 + 50/60 + 30/3600 = 50.841667. A negative
        ' leading value flips the sign.
        c = Math.Abs(Val(Mid(A, 1, 2)))
        c = c + (Val(Mid(A, 3, 2)) / 60)
        c = c + (Val(Mid(A, 5)) / 3600)
        If Val(A) < 0 Then c = c * -1
        Return c
    End Function
    Private VorigeRing, VorigeGummi, VorigBestatUur As String
    Public Function VulRing(ByRef vNieuwe As String, ByVal vJaar As String) As String
        Dim lPos As Short
        VulRing = ""
        ' An empty entry returns "" and keeps the stored ring.
        If vNieuwe = "" Then Exit Function
        If Trim(vJaar) = "" Then
            vJaar = Right(VorigeRing, 2)
            vJaar = Right("00" + vJaar, 2)
        End If
        lPos = Len(RTrim(vNieuwe))
        ' A blank year takes the last two characters of the previous ring. The template is the
        ' first seven characters of the previous ring, zero-filled, followed by the year. An entry
        ' shorter than 8 characters overwrites the template so that it ends at position 7: the
        ' previous ring "123456721", the year "21" and the entry "89" give "123458921". A longer
        ' entry replaces the template entirely, and the result is stored for the next call.
        VulRing = Left(VorigeRing + "0000000", 7) + vJaar
        If lPos < 8 Then Mid(VulRing, 8 - lPos) = vNieuwe Else VulRing = vNieuwe
        VorigeRing = VulRing
    End Function
    ''' <summary>
    ''' A 1 to 4 character entry overwrites the right end of the previous four: after 1234, entering
    ''' 9 gives 1239. A blank or longer entry is refused: the error sound and "".
    ''' </summary>
    Public Function VulGummiRing(ByRef vGummi As String) As String
        Dim pos As Short
        Dim gm, nw As String
        ' VorigeGummi is empty before the first accepted entry, so the first template is "0000".
        gm = Right("0000" + VorigeGummi, 4)
        nw = Trim(vGummi)
        pos = 5 - Len(Trim(vGummi))
        If nw = "" Or pos < 1 Then
            PlaySound(Soundcode.FOUT)
            Return ""
        End If
        Mid(gm, pos) = nw
        VorigeGummi = gm
        Return gm

    End Function
    ''' <summary>
    ''' A 1 to 6 character entry overwrites the right end of the previous HHMMSS: after 143000,
    ''' entering 512 gives 143512. Hours above 23, or minutes or seconds above 59, are rejected
    ''' without updating the previous value, as are a blank or longer entry.
    ''' </summary>
    Public Function VulbestatUur(ByRef vUur As String) As String
        Dim pos As Short
        Dim gm, nw As String
        Dim uitlopen As Boolean
        ' VorigBestatUur is empty before the first accepted time, so the first template is
        ' "000000".
        gm = Right("000000" + VorigBestatUur, 6)
        nw = Trim(vUur)
        pos = 7 - Len(Trim(vUur))
        If nw = "" Or pos < 1 Then
            PlaySound(Soundcode.FOUT)
            Return ""
        Else
            Mid(gm, pos) = nw
        End If
        If Val(Left(gm, 2)) > 23 Then uitlopen = True
        If Val(Mid(gm, 3, 2)) > 59 Then uitlopen = True
        If Val(Right(gm, 2)) > 59 Then uitlopen = True
        If Not uitlopen Then
            VorigBestatUur = gm
            Return gm
        Else
            PlaySound(Soundcode.FOUT)
            Return ""
        End If

    End Function
    Public Function ConValJuistuurStr(ByVal vGetal As Single) As String
        Dim lGetal As Long
        Dim lConverted As Double
        Dim lFormatted As String
        ' The input is a time in the form HHMMSS.T. It is multiplied by 10 and converted to a
        ' whole number, then divided so that the hours land before the decimal mark. Format uses
        ' the culture's decimal separator, so position 3 is forced to a dot: 134522.2 gives
        ' 1345222, then 13.45222, then "13.45222".
        lGetal = (vGetal * 10)
        lConverted = lGetal / 100000
        lFormatted = Format(lConverted, "00.00000")
        Mid(lFormatted, 3, 1) = "."
        Return lFormatted
    End Function
    Public Function ConValSnelheidStr(ByVal vGetal As Single) As String

        Dim lConverted As String
        Dim lSnelheid As Single
        Dim lDagen As Short


        'delen in seconden bv 242.7 secs
        If vGetal > 0 Then
            ' A positive value is a speed, shown with two decimals and the separator forced to a
            ' dot, so 1000.5 gives "1000.50".
            lConverted = Format(vGetal, "####.00")
            Mid(lConverted, Len(lConverted) - 2, 1) = "."
            Return lConverted
        End If
        vGetal = Math.Abs(vGetal)
        ' A negative value is a time from BerekenSnelheid: each 240000 is one day, and the
        ' remainder is HHMMSS.T. Example: -374522 gives day 1 and a remainder of 134522, then the
        ' text "134522.0", then "2-13.4522,0" with the day shown one-based. From ten days on, the
        ' split moves one place to the right to make room for the extra digit.
        lDagen = Int(vGetal / 240000.0)

        'snelheid berekenen
        lSnelheid = vGetal - lDagen * 240000.0

        'geheel getal omzetten (punt tot komma)
        lConverted = Mid(Str(lSnelheid + 1000000.01), 3, 8)
        lConverted = Trim(Str(lDagen + 1)) + "-" + lConverted

        If lDagen < 10 Then
            lConverted = Left(lConverted, 4) + "." + Mid(lConverted, 5, 4) + "," + Right(lConverted, 1)

        Else
            lConverted = Left(lConverted, 5) + "." + Mid(lConverted, 6, 4) + "," + Right(lConverted, 1)
        End If
        Return lConverted
    End Function
    Public Function UurLaatstePrijs(ByRef vUitslagbestand As String, ByVal vCat As String, ByVal vAantalPrijzen As Long, Optional ByVal tonen As Boolean = False) As String
        Dim MaxPrijs As Long
        Dim Juistuur, Juistdag, teb, Opdracht As String
        Juistuur = ""
        Juistdag = ""
        ' The column is named "Afgegeven" plus the category, with any closing bracket removed so
        ' that the bracketed name stays intact. The rows with a value in that column are sorted by
        ' Val(sorteren), by distance and by that column. The row at position min(count, prizes) -
        ' 1 supplies the day and the corrected time, and when there are no rows the result is just
        ' "-".
        teb = "[Afgegeven" + Replace(Trim(vCat), "]", "") + "]"
        Opdracht = "SELECT nrrecord,nrliefhebber,afstand,sorteren,naamlff,vluchtdag,juistuur FROM bestatigingen "
        Opdracht = Opdracht + "where " + Trim(teb) + "<>'' "
        Opdracht = Opdracht + "order by val(sorteren) DESC,afstand desc," + teb
        Dim t As DataTable
        t = RunQuery(vUitslagbestand, Opdracht, False, Nothing)
        If t.DefaultView.Count > 0 Then
            If t.DefaultView.Count > vAantalPrijzen Then MaxPrijs = vAantalPrijzen - 1 Else MaxPrijs = t.DefaultView.Count - 1
            Juistuur = t.Rows(MaxPrijs)("juistuur")
            Juistdag = t.Rows(MaxPrijs)("vluchtdag")
            If tonen Then MsgBox(t.Rows(MaxPrijs)("naamlff") & " " & Juistdag & "-" & Juistuur)
        End If
        t = Nothing
        Return Juistdag + "-" + Juistuur
    End Function

    Public Function UurUitbetalenTot(ByVal vBestand As String, ByVal UurLaatstePrijs As String, ByVal min As Short) As Double
        'Veronderstelling:  -uitbetalen tot opgegeven minuten na laatste prijs (bv 10 minuten na)
        '                   -laatste prijs = placing om xx.xx.xx   (dus niet uitbetalen na ophalen)


        Dim LaatstePrijsSec, Verschil, AantalDagen As Double
        Dim Ophaaltotsec(11), Ophaalvanafsec(11), VerschilNeutralen(11) As Double
        Dim DatNeutrVan(11), DatNeutrTot(11) As String
        Dim RijVr As Short
        Dim HulpLaatstePrijs, HulpTot, NeutrVeld As String
        Dim UitbetalenTot As String

        'bereken juistuur laatste prijs in seconden
        'toevoegen minuten van 1 tot xx  (xx min na laatste prijs)


        'laatste prijs vb de dag 2 om 10.20.00
        HulpLaatstePrijs = Left(UurLaatstePrijs, 1)
        HulpTot = Mid(UurLaatstePrijs, 3)
        LaatstePrijsSec = TijdNaarSeconden(HulpTot) + (HulpLaatstePrijs - 1) * 86400  'in secondes (bv van 103000 sec)
        '****************************************************************************
        'stap 1
        'neutralen worden gesorteerd van bovenste eerste neutr 08.00.00 tot 23.59.59
        ' [tot ] [van ] [verschil]  verschil is presciese duur in secondes
        'neutr.08.00.00-10.00.00  7200 secondes
        'neutr.23.00.00-02.00.00  10800 secondes
        '****************************************************************************
        'omzetten neutralen in secondes
        Dim t As DataTable
        t = RunQuery(vBestand, "Select * from paramet", False, Nothing)
        With t
            If .DefaultView.Count > 0 Then
                'vul neutralen
                For RijVr = 1 To 11
                    ' Str(100) + RijVr is added as a number under late binding, so RijVr 1 gives
                    ' 101 and the column name "NeutOnder01".
                    NeutrVeld = "NeutOnder" & Right(Str(100) + RijVr, 2)
                    DatNeutrVan(RijVr) = .Rows(0)(NeutrVeld).ToString
                    NeutrVeld = "NeutOp" & Right(Str(100) + RijVr, 2)
                    DatNeutrTot(RijVr) = .Rows(0)(NeutrVeld).ToString
                Next
                'verschil neutr. in sec.
                For RijVr = 1 To 11
                    Dim NeutVanSec As Double = TijdNaarSeconden(DatNeutrVan(RijVr))
                    Dim NeutTotSec As Double = TijdNaarSeconden(DatNeutrTot(RijVr))
                    ' Each night stop spans midnight: night n closes at its start time on day n
                    ' and reopens at its end time on day n + 1, and Verschil is its length.
                    ' Example: 22.0000 to 06.0000 gives 86400 - 79200 + 21600 = 28800, with
                    ' closing at 79200 and reopening at 108000 for night 1.
                    Verschil = (86400 - NeutVanSec + NeutTotSec)
                    Ophaaltotsec(RijVr) = NeutVanSec + ((RijVr - 1) * 86400)
                    Ophaalvanafsec(RijVr) = NeutTotSec + (RijVr * 86400)
                    VerschilNeutralen(RijVr) = Verschil
                Next
                t = Nothing
                'duiven die na laatste prijs afkomen niet inschakelen in juistuur maar toch nog iets overhouden
                'min staat voor minuten
                LaatstePrijsSec = LaatstePrijsSec + (min * 60)
                For RijVr = 1 To 11
                    If LaatstePrijsSec - min * 60 >= Ophaaltotsec(RijVr) And LaatstePrijsSec - (min * 60) <= Ophaalvanafsec(RijVr) Then
                        LaatstePrijsSec = Ophaalvanafsec(RijVr) + (min * 60)
                        Exit For
                    End If
                    If LaatstePrijsSec <= Ophaaltotsec(RijVr) Then
                        Exit For
                    End If
                    If LaatstePrijsSec <= Ophaalvanafsec(RijVr) Then LaatstePrijsSec = LaatstePrijsSec + VerschilNeutralen(RijVr)
                Next
            End If

            ' The one-based day is put in front of the digits, and the result is read as a number:
            ' 124200 seconds gives day 2 and "10.30000", so the function returns 210.3.
            UitbetalenTot = SecondenNaarTijd(LaatstePrijsSec, AantalDagen)
            AantalDagen = AantalDagen + 1
            Return Val(Trim(Str(AantalDagen)) + Trim(UitbetalenTot))
        End With
    End Function
End Module
