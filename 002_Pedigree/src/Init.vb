' Shared helpers and global settings for the program: language code, printer object and the Jet
' OLE DB provider string. The helpers clean strings for XML and file names and work with Jet
' database files. RunQuery runs SQL through OLE DB and returns a filled table for SELECT
' statements. CreateTafel builds a table through ADOX from a DataTable's columns, after dropping
' any existing one found by BestaatTafel and removed by RunQuery. SaveTafel appends a DataTable's
' rows to a table and can create it first. Smaller helpers show menus, print at row and column
' positions, play tones, check internet status and extend combo boxes.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Reflection.Missing

Imports NorteBex
Imports ADODB
Imports ADOX

Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Module Init
    Public Program As String
    Public FormNaam As String
    Public ProcedureNaam As String

    Public Taalcode As String = "N"
    Public Dt As DtDll = New DtDll
    ''' <summary>
    ''' MyDate and Mytime are fixed once, when the module is first used; DatumTijd gives the current
    ''' moment instead.
    ''' </summary>
    Public MyDate As String = Format(Today, "dd-MM-yy")
    Public Mytime As String = Format(TimeOfDay, "HH.mmss")
    ''' <summary>
    ''' RunQuery and SaveTafel put this in front of "Data source=" and the file path; the ADOX
    ''' routines write the same provider inline.
    ''' </summary>
    Public Const Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
    Public Debug As Boolean = False
    ''' <summary>
    ''' Declared without New; Etiketten and Printen use it, so it must be assigned before they run.
    ''' </summary>
    Public Printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
    Public AppPat As String
    Public adoCon As Connection = New Connection() ' For SQL


    ''' <summary>
    ''' Unlike Mytime, the time part here uses colons.
    ''' </summary>
    Public Function DatumTijd() As String
        Return Format(Today, "dd-MM-yy") & " " & Format(TimeOfDay, "HH:mm:ss")
    End Function
    ''' <summary>
    ''' Order matters. Accented letters are mapped first so the final loop does not blank them. The
    ''' &amp; is escaped before the other entities so their ampersands are not escaped twice.
    ''' Example: "Zoë &amp; co" becomes "Zoe &amp;amp; co".
    ''' </summary>
    Public Function VerwijderSlechteKaraktersXML(ByVal vString As String) As String
        Dim Tel As Short
        Dim TempString As String

        TempString = vString
        TempString = TempString.Replace("ö", "o")
        TempString = TempString.Replace("ô", "o")
        TempString = TempString.Replace("ë", "e")
        TempString = TempString.Replace("ê", "e")
        TempString = TempString.Replace("à", "a")
        TempString = TempString.Replace("é", "e")
        TempString = TempString.Replace("è", "e")

        TempString = TempString.Replace("Ä", "A")
        TempString = TempString.Replace("Â", "A")
        TempString = TempString.Replace("Ê", "E")
        TempString = TempString.Replace("Ë", "E")

        TempString = TempString.Replace("&", "&amp;")
        TempString = TempString.Replace("<", "&lt;")
        TempString = TempString.Replace(">", "&gt;")
        TempString = TempString.Replace("'", "&apos;")
        TempString = TempString.Replace("""", "&quot;")
        ' Any character with code below 32 or above 122 becomes a space. This covers tabs, line
        ' breaks, { | } ~ and accented letters not mapped above. Mid assignment keeps the length,
        ' so the loop bound stays valid, and an empty string skips the loop.
        For Tel = 1 To TempString.Length
            If (Asc(Mid(TempString, Tel, 1)) > 122) Or (Asc(Mid(TempString, Tel, 1)) < 32) Then
                Mid(TempString, Tel, 1) = " "
            End If
        Next
        Return TempString
    End Function
    ''' <summary>
    ''' Dots are removed too, so an extension merges into the name. With vBlancoOpvullen True, "a
    ''' b/c.d" becomes "a_b-cd". The "__" replacement is one pass, so three underscores become two.
    ''' </summary>
    Public Function GoedeBestandsnaam(ByVal vBestandnaam As String, Optional ByVal vBlancoOpvullen As Boolean = False) As String
        Dim TempString As String

        TempString = vBestandnaam
        If vBlancoOpvullen = False Then
            TempString = TempString.Replace(" ", "")
        Else
            TempString = TempString.Replace(" ", "_")
        End If
        TempString = TempString.Replace("?", "")
        TempString = TempString.Replace(",", "")
        TempString = TempString.Replace(";", "")
        TempString = TempString.Replace(":", "")
        TempString = TempString.Replace("*", "")
        TempString = TempString.Replace("""", "")
        TempString = TempString.Replace(".", "")
        TempString = TempString.Replace("\", "-")
        TempString = TempString.Replace("/", "-")
        TempString = TempString.Replace("__", "_")

        TempString = TempString.Replace("é", "e")
        TempString = TempString.Replace("è", "e")
        TempString = TempString.Replace("à", "a")
        TempString = TempString.Replace("â", "a")


        Return TempString
    End Function
    ''' <summary>
    ''' Returns Nothing for empty SQL, for any non-SELECT statement and after an error; vDS is set
    ''' only by a SELECT. Errors are shown in a dialog, not rethrown. vParameters fill the
    ''' statement's ? markers in order.
    ''' </summary>
    Public Function RunQuery(ByRef vDatabestand As String, ByRef vStrSQL As String, Optional ByVal showData As Boolean = False,
                            Optional ByRef vDS As DataSet = Nothing, Optional ByVal vParameters() As Object = Nothing) As DataTable
        ' Stays Nothing unless a SELECT fills it.
        Dim vTafel As DataTable = Nothing
        Dim Cmd As OleDbCommand
        Dim Cnn As OleDbConnection
        Dim Da As OleDbDataAdapter = Nothing
        Dim Ds As DataSet = Nothing
        Dim str As String

        Try
            ' Exit Try still runs Finally, where Cnn is Nothing and is skipped.
            If vStrSQL = "" Then Exit Try

            str = Provider & "Data source=" & vDatabestand
            Cnn = New OleDbConnection(str)

            Cmd = New OleDbCommand(vStrSQL, Cnn)
            ' Nothing becomes an empty array, so the loop adds no parameters. OLE DB matches them
            ' by position, not by name.
            For Each Waarde As Object In If(vParameters, {})
                Cmd.Parameters.Add(New OleDbParameter With {.Value = Waarde})
            Next
            ' Only the first six characters after trimming decide, in any case. " select x" counts
            ' as a SELECT, while any other statement runs as a non-query and returns Nothing.
            If UCase(Left(Trim(vStrSQL), 6)) <> "SELECT" Then
                Cnn.Open()
                Cmd.ExecuteNonQuery()
                Cnn.Close()
            Else
                ' Fill opens and closes the closed connection itself.
                Da = New OleDbDataAdapter(Cmd)
                Ds = New DataSet
                Da.Fill(Ds, "sql")
                ' vDS is ByRef, so the caller receives the whole DataSet, whose table is named
                ' "sql".
                vDS = Ds
                vTafel = Ds.Tables("sql")
            End If
            Cmd = Nothing
            Cnn = Nothing
        Catch ex As Exception
            Dim vFout As Algemeen.tpFout
            ' Err is filled from the caught exception, so number and description describe it.
            vFout.Nummer = Err.Number
            vFout.Omschrijving = Err.Description
            vFout.Procedure = "runQuery"
            vFout.Programma = "Init"
            vFout.Source = "Fout in sql string : " & vStrSQL
            Dim antw As MsgBoxResult = Algemeen.StartFout(vFout)
            ' In debug mode the failing SQL is also opened in FrmLijsten.
            If Debug Then FrmLijsten.Start(vDatabestand, "", vStrSQL)

        Finally
            ' After an error the connection is still set, and may still be open.
            If Cnn IsNot Nothing Then Cnn.Close()
            Da = Nothing
            Ds = Nothing
            ' showData opens FrmLijsten in every case, also after an error or a non-SELECT.
            If showData = True Then FrmLijsten.Start(vDatabestand, "", vStrSQL)
        End Try

        Return vTafel
    End Function

    Public Sub SaveTafel(ByVal vDatabestand As String, ByVal vTafel As DataTable, ByVal vTafelnaam As String, Optional ByVal vAanmaakTafel As Boolean = False)
        ' CreateTafel drops any existing table of that name, so creating first replaces all its
        ' data.
        If vAanmaakTafel Then CreateTafel(vDatabestand, vTafel, vTafelnaam)
        Dim Tel As Integer
        Dim Tel2 As Integer
        Dim Tafelopgeslagen As DataTable = Nothing
        Dim DR As DataRow
        Dim strSql As String
        Dim daTafel As OleDbDataAdapter
        Dim dsTafel As DataSet

        strSql = "Select * from " & vTafelnaam

        Dim str As String
        str = Provider & "Data source=" & vDatabestand
        ' Cmd and Cnn are set to Nothing below, but the adapter keeps its own reference, so Fill
        ' and Update can still open the connection.
        Dim Cnn = New OleDbConnection(str)

        Dim Cmd = New OleDbCommand(strSql, Cnn)
        daTafel = New OleDbDataAdapter(Cmd)
        Cmd = Nothing
        Cnn = Nothing
        'Make the OleDbCommandBuilder,
        'this automatically generates the insert, update and delete statements
        Dim insertcmd As New OleDbCommandBuilder(daTafel)

        'fill the dataset
        dsTafel = New DataSet()
        ' A maxRecords of 0 means no limit, so every existing row is loaded and gives the table
        ' its columns. Only the rows added below are new, so Update sends inserts for them alone.
        daTafel.Fill(dsTafel, 0, 0, vTafelnaam)

        For Tel = 0 To vTafel.Rows.Count - 1
            DR = dsTafel.Tables(vTafelnaam).NewRow
            ' A table made by CreateTafel starts with the NrRecord column, so source column i goes
            ' to column i + 1. Otherwise columns are matched by position from 0, so the order must
            ' agree. Every value is stored as its string form.
            If vAanmaakTafel Then
                For Tel2 = 1 To vTafel.Columns.Count
                    Dim s As String = (CStr(vTafel.Rows(Tel).Item((Tel2 - 1))))
                    DR.Item(Tel2) = s
                Next Tel2
            Else
                For Tel2 = 0 To vTafel.Columns.Count - 1
                    Dim s As String = (CStr(vTafel.Rows(Tel).Item(Tel2)))
                    DR.Item(Tel2) = s
                Next Tel2

            End If
            dsTafel.Tables(vTafelnaam).Rows.Add(DR)
        Next Tel

        '  update back to source table
        daTafel.Update(dsTafel, vTafelnaam)
        dsTafel.AcceptChanges()
        daTafel = Nothing
        dsTafel = Nothing
    End Sub
    ''' <summary>
    ''' Builds the table as an auto-increment integer NrRecord followed by one nullable text column
    ''' per DataTable column, with the same names, and a primary-key index named Index01.
    ''' </summary>
    Public Sub CreateTafel(ByRef vDatabestand As String, ByVal tafel As DataTable, ByVal vTafelnaam As String)
        Dim cati As ADOX.Catalog = New ADOX.Catalog
        Dim tbl As ADOX.Table
        Dim index As ADOX.Index
        Dim cnn As New ADODB.Connection
        Dim Naam As String
        Dim Teller As Integer
        Dim vStrSQL As String
        Dim vDS As DataSet = Nothing

        If BestaatTafel(vDatabestand, vTafelnaam) Then
            vStrSQL = "DROP TABLE " & vTafelnaam
            ' RunQuery reports errors in a dialog without rethrowing, so creation goes on even if
            ' the drop fails.
            RunQuery(vDatabestand, vStrSQL,, vDS)
        End If

        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)
        cati.ActiveConnection = cnn

        tbl = New ADOX.Table
        With tbl
            .Name = vTafelnaam
            .ParentCatalog = cati
            Naam = "NrRecord"
            .Columns.Append(Naam, ADOX.DataTypeEnum.adInteger)
            .Columns("NrRecord").Properties("AutoIncrement").Value = True

            For Teller = 0 To tafel.Columns.Count - 1
                Naam = tafel.Columns(Teller).ColumnName
                .Columns.Append(Naam, ADOX.DataTypeEnum.adVarWChar)
                .Columns(Naam).Attributes = ADOX.ColumnAttributesEnum.adColNullable
            Next Teller

        End With
        Try
            ' Append writes the table into the file; the index is then added through the catalog's
            ' copy of the table.
            cati.Tables.Append(tbl)

            index = New ADOX.Index
            index.Name = "Index01"
            index.Columns.Append("NrRecord", ADOX.DataTypeEnum.adVarWChar)
            index.PrimaryKey = True
            index.Unique = True
            index.Clustered = False
            index.IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow

            cati.Tables(vTafelnaam).Indexes.Append(index)
        Finally
            ' Also after a failed append, so that the file is not left open.
            cnn.Close()
        End Try
        tbl = Nothing
        cati = Nothing
        cnn = Nothing
        index = Nothing
    End Sub
    ''' <summary>
    ''' Opens its own ADO connection and walks the catalog. Only entries of type "TABLE" count, so
    ''' views are skipped. The name must match exactly, case included, and the loop runs to the end
    ''' even after a match.
    ''' </summary>
    Public Function BestaatTafel(ByVal vdatabestand As String, ByVal vTafelnaam As String) As Boolean
        Dim cnn As ADODB.Connection = New ADODB.Connection
        Dim cati As ADOX.Catalog = New ADOX.Catalog
        Dim tbl As ADOX.Table = New ADOX.Table

        BestaatTafel = False
        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vdatabestand)
        cati.ActiveConnection = cnn

        For Each tbl In cati.Tables
            If tbl.Type = "TABLE" Then
                If tbl.Name = vTafelnaam Then BestaatTafel = True
            End If
        Next
        cnn.Close()
        cnn = Nothing
        cati = Nothing
        tbl = Nothing
        BestaatTafel = BestaatTafel
    End Function
    ''' <summary>
    ''' Same walk as BestaatTafel; inside the matching table the column name must also match
    ''' exactly.
    ''' </summary>
    Public Function BestaatKolomInTafel(ByVal vdatabestand As String, ByVal vTafelnaam As String, ByVal vKolomnaam As String) As Boolean
        Dim cnn As ADODB.Connection = New ADODB.Connection
        Dim cati As ADOX.Catalog = New ADOX.Catalog
        Dim tbl As ADOX.Table = New ADOX.Table
        Dim col As ADOX.Column = New ADOX.Column

        BestaatKolomInTafel = False
        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vdatabestand)
        cati.ActiveConnection = cnn

        For Each tbl In cati.Tables
            If tbl.Type = "TABLE" Then
                If tbl.Name = vTafelnaam Then
                    For Each col In tbl.Columns
                        If col.Name = vKolomnaam Then BestaatKolomInTafel = True
                    Next
                End If
            End If
        Next
        cnn.Close()
        cnn = Nothing
        cati = Nothing
        tbl = Nothing
        BestaatKolomInTafel = BestaatKolomInTafel
    End Function

    ''' <summary>
    ''' Fills a MenuDll with the choices and layout and shows it centred, then returns its
    ''' MenuKeuze. The prompt holds both labels joined by Chr(92), a backslash, and is passed with
    ''' Taalcode to InitPedigree.trimTaal.
    ''' </summary>
    Public Function ZetKeuzeMenu(ByRef vMe As Form, ByRef vKeuzes As String, ByRef vRij As Short, ByRef vKol As Short, ByRef vBackColor As Color, Optional ByRef vHoofding As String = "") As Short
        Dim MenuDll As New MenuDll
        MenuDll.Menu = vKeuzes
        MenuDll.Frm = vMe
        MenuDll.MenuNaamKeuze = InitPedigree.trimTaal("Keuze : " & Chr(92) & "Choix : ", Taalcode)
        MenuDll.MenuKeuzeVragen = True
        MenuDll.MenuNaam = vHoofding
        MenuDll.MenuRij = vRij
        MenuDll.MenuKol = vKol
        MenuDll.MenuBackColor = vBackColor
        MenuDll.MenuFlatstyle = FlatStyle.Popup
        MenuDll.SchermMenuMidden(MenuDll)
        ZetKeuzeMenu = MenuDll.MenuKeuze
        MenuDll = Nothing
    End Function
    ''' <summary>
    ''' Same pattern as ZetKeuzeMenu, with fixed popup style and beige background; returns the
    ''' MenuKeuze.
    ''' </summary>
    Public Function ZetMenuOnder(ByRef vMe As Form, ByRef vMenu As String) As Short
        Dim Menu As New MenuDll
        Menu.Menu = vMenu
        Menu.Frm = vMe
        Menu.MenuFlatstyle = FlatStyle.Popup
        Menu.MenuBackColor = Color.Beige
        Menu.SchermMenuOnder(Menu)
        ZetMenuOnder = Menu.MenuKeuze
        Menu = Nothing
    End Function
    Public Function ProgrammaPat() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Rij and Kol count from 1; 0 keeps the current position. Row 3 gives y = 320 and column 5
    ''' gives x = 400, in the printer's current scale units. The font settings stay changed after
    ''' the call.
    ''' </summary>
    Public Sub Printen(ByRef Tekst As String, ByRef Rij As Short, ByRef Kol As Short, ByRef Fontgrote As Double, Optional ByRef FontDubbel As Boolean = False, _
    Optional ByRef FontNaam As String = "courier new")
        Printer.FontName = FontNaam
        Printer.FontSize = Fontgrote
        Printer.FontBold = FontDubbel
        If Rij <> 0 Then
            Printer.CurrentY = Rij * 160 - 160
        End If
        If Kol <> 0 Then
            Printer.CurrentX = Kol * 100 - 100
        End If

        Printer.Print(Tekst)
    End Sub

    ''' <summary>
    ''' Width is read late-bound, so any object with a width property works. Widths 801 and 300 give
    ''' 250.5, which CInt rounds to the even 250.
    ''' </summary>
    Public Function CenterObjectLeft(ByVal obj1 As Object, ByVal obj2 As Object) As Integer
        Dim totWdth As Integer
        Dim objWdth As Integer

        totWdth = obj1.width
        objWdth = obj2.width
        Return CInt((totWdth - objWdth) / 2)
    End Function

    Public Enum Soundcode
        FOUT = 1
        ATTENT = 2
        OPGEPAST = 3
        OK = 4
        BEEP = 5
    End Enum
    Public Sub PlaySound(Optional ByVal vSong As Soundcode = Soundcode.BEEP)
        ' Passing through UCase and Trim turns the value into text and back, so the number is
        ' unchanged: OK stays 4. A value outside the enum matches no case and plays nothing.
        vSong = CInt(Trim(UCase(vSong)))
        Select Case vSong
            Case Soundcode.FOUT
                ' Sound plays a tone (as kernel32 Beep did) with frequency in Hz and duration in ms. It blocks until
                ' the tone ends.
                Sound(800, 250)
                Sound(600, 250)
            Case Soundcode.ATTENT
                Sound(1400, 200)
                Sound(1200, 100)
            Case Soundcode.OPGEPAST
                Sound(2200, 100)
                Sound(2400, 100)
                Sound(2200, 100)
            Case Soundcode.OK
                Sound(2200, 50)
                Sound(2400, 100)
                Sound(2200, 100)

            Case Soundcode.BEEP
                ' Plays the standard system beep instead of a tone through Sound.
                Beep()
        End Select

    End Sub

    ''' <summary>
    ''' The connection flags written into Myint are not used. Any exception, such as wininet failing
    ''' to load, gives False.
    ''' </summary>
    Public Function IsInternetAanwezig() As Boolean

        Dim Myint As New Integer()
        Try
            Dim retvalue As Boolean
            retvalue = InternetGetConnectedState(Myint, 0)
            Return retvalue
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the trimmed text is not among the trimmed items. Setting Tel to Count ends
    ''' the loop at the first match. Blank text returns True but is not added. The text is added
    ''' untrimmed, and Sorted re-sorts the list.
    ''' </summary>
    Public Function ComboboxAanpassenMetElement(ByVal vCmb As ComboBox, ByVal nString As String) As Boolean
        Dim Tel As Integer
        ComboboxAanpassenMetElement = True
        For Tel = 0 To vCmb.Items.Count - 1
            If nString.Trim = vCmb.Items(Tel).ToString.Trim Then
                ComboboxAanpassenMetElement = False
                Tel = vCmb.Items.Count
            End If
        Next
        If ComboboxAanpassenMetElement And nString.Trim <> "" Then
            vCmb.Items.Add(nString)
            vCmb.Sorted = True
        End If
    End Function

    ''' <summary>Stands in for kernel32 Beep, which does not exist here: the same tone through Console.Beep.</summary>
    Public Function Sound(ByVal dwFreq As Int32, ByVal dwDuration As Int32) As Boolean
        ' Console.Beep accepts 37 to 32767 Hz; every call in PlaySound stays inside that range.
        ' The result is always True.
        Console.Beep(dwFreq, dwDuration)
        Return True
    End Function

    ''' <summary>
    ''' The empty body is bound to the wininet export at run time. Description is ByRef, so the
    ''' flags land in the caller's integer.
    ''' </summary>
    <DllImport("wininet.dll", EntryPoint:="InternetGetConnectedState")>
    Public Function InternetGetConnectedState(ByRef Description As Integer, ByVal ReservedValue As Integer) As Boolean
    End Function

End Module
