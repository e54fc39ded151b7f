' Shows one kind of error record to the user: a caller fills a tpFout, as RunQuery in Init does,
' and passes it to StartFout, which returns the button the user pressed.
Option Strict On
Option Explicit On


Module Algemeen

    Structure tpFout
        Dim Nummer As Integer
        Dim Omschrijving() As Char
        Dim Programma() As Char
        Dim Procedure() As Char
        Dim Source() As Char
    End Structure
    Public Fout As tpFout
    Public Function StartFout(ByRef vFout As tpFout) As MsgBoxResult
        Dim Mess As String

        ' CStr turns each Char array back into a string, and the trailing vbLf puts every field on
        ' its own line of the dialog.
        Mess = "Foutnummer   : " & CStr(vFout.Nummer) & "   " & vbLf
        Mess = Mess & "Omschrijving : " & CStr(vFout.Omschrijving) & "   " & vbLf
        Mess = Mess & "Programma    : " & CStr(vFout.Programma) & "   " & vbLf
        Mess = Mess & "Procedure    : " & CStr(vFout.Procedure) & "   " & vbLf
        Mess = Mess & "Source       : " & CStr(vFout.Source) & "   " & vbLf
        StartFout = MsgBox(Mess, MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "DT-Foutmelding")
    End Function

End Module
