''' <summary>
''' Input checks and column formatting behind InputDT and dtGrid. Input codes: "A-" any text,
''' "N-" a number, "L-" digits that fill the whole field, "D-" a date dd-MM-yy, "U-" a time
''' HH.MMSST, "B-" an amount; any other code is the literal set of allowed characters.
''' </summary>
Public Class DtDll

    ''' <summary>
    ''' The key to keep, possibly changed, or 0 to refuse it. Control keys always pass.
    ''' </summary>
    Public Function LetterTest(ByVal KeyAscii As Short, ByVal Ingave As String) As Short
        If KeyAscii < 32 Then Return KeyAscii
        Dim Letter As Char = ChrW(KeyAscii)
        Select Case Ingave
            Case "A-"
                Return KeyAscii
            Case "N-", "L-"
                If Char.IsDigit(Letter) Then Return KeyAscii
                If Ingave = "N-" And (Letter = "-"c Or Letter = "."c) Then Return KeyAscii
            Case "D-"
                If Char.IsDigit(Letter) Or Letter = "-"c Then Return KeyAscii
                If Letter = "/"c Or Letter = "."c Then Return AscW("-"c)
            Case "U-"
                If Char.IsDigit(Letter) Or Letter = "."c Then Return KeyAscii
                If Letter = ":"c Or Letter = ","c Then Return AscW("."c)
            Case "B-"
                If Char.IsDigit(Letter) Or Letter = "-"c Or Letter = ","c Then Return KeyAscii
                If Letter = "."c Then Return AscW(","c)
            Case Else
                If Letter = " "c Or InStr(Ingave, Letter, CompareMethod.Binary) > 0 Then Return KeyAscii
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Checks a whole field; an empty field always passes. A date or time is written back in its
    ''' full form (010524 gives 01-05-24, 9.5 gives 09.50).
    ''' </summary>
    Public Function WoordTest(ByRef Woord As String, ByVal Ingave As String, ByVal Lengte As Integer) As Boolean
        Dim Tekst As String = Trim(Woord)
        If Tekst = "" Then Return True
        Select Case Ingave
            Case "A-"
                Return True
            Case "N-"
                Return Double.TryParse(Tekst, Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, Nothing)
            Case "L-"
                Return Len(Tekst) = Lengte And Tekst Like New String("#"c, Len(Tekst))
            Case "D-"
                Dim Delen() As String = Tekst.Split("-"c)
                If Delen.Length = 1 And Len(Tekst) = 6 Then Delen = New String() {Mid(Tekst, 1, 2), Mid(Tekst, 3, 2), Mid(Tekst, 5, 2)}
                If Delen.Length <> 3 Then Return False
                Dim Datum As Date
                If Not Date.TryParseExact(Join(Delen, "-"), "d-M-yy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Datum) Then Return False
                Woord = Format(Datum, "dd-MM-yy")
                Return True
            Case "U-"
                Dim Delen() As String = Tekst.Split("."c)
                If Delen.Length > 2 OrElse Not Tekst.Replace(".", "") Like New String("#"c, Len(Tekst.Replace(".", ""))) Then Return False
                Dim Uur As Integer = Val(Delen(0))
                Dim Rest As String = If(Delen.Length = 2, Delen(1), "")
                If Uur > 23 Or Len(Delen(0)) > 2 Or Val(Mid(Rest & "00", 1, 2)) > 59 Or Val(Mid(Rest & "0000", 3, 2)) > 59 Then Return False
                Woord = Format(Uur, "00") & "." & Mid(Rest & "00", 1, Math.Max(2, Len(Rest)))
                Return Len(Woord) <= Lengte
            Case "B-"
                Return Double.TryParse(Tekst.Replace(",", "."), Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, Nothing)
            Case Else
                For Each Letter As Char In Tekst
                    If Letter <> " "c And InStr(Ingave, Letter, CompareMethod.Binary) = 0 Then Return False
                Next
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Pads or cuts the text to the length: "L" left, "R" right, "C" centred (all trimmed first),
    ''' "" as it is.
    ''' </summary>
    Public Function FnLRC(ByVal Tekst As String, ByVal Lengte As Integer, ByVal Uitlijning As String) As String
        If Tekst Is Nothing Then Tekst = ""
        If Uitlijning <> "" Then Tekst = Trim(Tekst)
        If Len(Tekst) >= Lengte Then Return Left(Tekst, Lengte)
        Select Case UCase(Uitlijning)
            Case "R"
                Return Tekst.PadLeft(Lengte)
            Case "C"
                Return (Space((Lengte - Len(Tekst)) \ 2) & Tekst).PadRight(Lengte)
            Case Else
                Return Tekst.PadRight(Lengte)
        End Select
    End Function

    ''' <summary>
    ''' A number with the given decimals behind a decimal comma, placed in a column by FnLRC.
    ''' Both a point and a comma are read as the decimal sign.
    ''' </summary>
    Public Function EuroGetal(ByVal Getal As String, ByVal Lengte As Integer, ByVal Decimalen As Integer, ByVal Uitlijning As String) As String
        Dim Waarde As Double = Val(Replace(Trim(Getal), ",", "."))
        Dim Tekst As String = Waarde.ToString("F" & Decimalen, Globalization.CultureInfo.InvariantCulture).Replace(".", ",")
        Return FnLRC(Tekst, Lengte, Uitlijning)
    End Function

End Class
