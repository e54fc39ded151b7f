' Builds an empty Jet 4.0 .mdb database through ADOX, fills in its starting settings row, and
' compacts an existing database through JRO. CreateBestand is the entry point: it removes any old
' file, creates a blank database, and then calls one routine per table. Each table routine opens
' its own ADODB connection, defines columns on the shared tbl object, appends the table to a
' catalog bound to that connection, attaches a primary-key index and closes the connection. The
' parameter table must exist before CreateRecordParamet adds its row to it. CompactMDB writes a
' compacted copy to a temporary file and then moves that copy over the original.
Imports ADOX
Module CreateMDBbestanden

    Private Cat As New ADOX.Catalog
    Private Col As ADOX.Column
    ''' <summary>
    ''' tbl and idx are shared by every CreateTafel routine. Each routine assigns new objects to
    ''' them, uses them, and sets both back to Nothing before it returns, so these routines must run
    ''' one after another and never interleaved.
    ''' </summary>
    Private tbl As ADOX.Table
    Private key As ADOX.Key
    Private idx As ADOX.Index

    'hier is het adres ook al aanwezig !!
    Public Sub CreateBestand(ByRef vDatabestand As String)

        ' lCat only creates the blank file. The tables are added afterwards by routines that open
        ' connections of their own to that file.
        Dim lCat As New Catalog

        ' Catalog.Create fails when the target file already exists, so any earlier database at
        ' this path is deleted first, and all data in it is lost.
        If System.IO.File.Exists(DataBestand) Then
            Kill(DataBestand)
        End If

        ' The connection string gives no Jet OLEDB:Engine Type, so the provider writes its default
        ' file format.
        lCat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source = " & DataBestand)
        ' Create leaves its connection open.
        lCat.ActiveConnection.Close()
        lCat = Nothing

        ' The parameter table is created first because CreateRecordParamet, the next call, opens
        ' it and adds a row. Swapping these two calls would make that open fail.
        CreateTafelParameters(DataBestand)

        CreateRecordParamet(DataBestand)

        ' None of the remaining tables refers to another through a key, so the order of these
        ' calls among themselves does not matter.
        CreateTafelPedigree(DataBestand)
        CreateTafelAdressen(vDatabestand)
        CreateTafelLosplaatsen(vDatabestand)
        CreateTafelVluchten(vDatabestand)
        CreateTafelVluchtenDetail(vDatabestand)
        CreateTafelLijsten(vDatabestand)
        CreateTafelKweek(vDatabestand)
        CreateTafelKweekDetail(vDatabestand)
    End Sub
    ''' <summary>
    ''' Creates table kweek with an auto-numbered recordnummer as its primary key, followed by
    ''' nullable text columns. The build sequence is the same one every table routine below follows.
    ''' </summary>
    Private Sub CreateTafelKweek(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        ' The routine opens the file named by its argument, so that file must already exist, which
        ' CreateBestand ensures by creating it first.
        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        ' Binding the catalog to the open connection makes Tables.Append write the table
        ' definition into that file.
        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "kweek"
            ' ParentCatalog must be set before any columns are added, because the
            ' provider-specific Properties collection read below for AutoIncrement is only
            ' available once the table knows its catalog.
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            ' With AutoIncrement, Jet numbers the rows itself, so inserts leave recordnummer
            ' unset. This column gets no nullable attribute, unlike the text columns.
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "nummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 5)
            ' adColNullable lets a row leave the field NULL. Without it, the column is created as
            ' required. The third argument is the maximum length in characters, here 5.
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 20)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "vader"
            ' vader and moeder have the same 12-character width as the ringnummer columns
            ' elsewhere in this module.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "moeder"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "tekst1"
            ' Five separate 78-character text columns are written out one by one, not built in a
            ' loop.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 78)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "tekst2"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 78)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "tekst3"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 78)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "tekst4"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 78)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "tekst5"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 78)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        ' The table must be in the catalog before an index can be attached to it, so the index is
        ' built only after this append.
        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            ' The index column is named, so it binds to the recordnummer column already appended
            ' to the table. The name must match a column that exists there.
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            ' PrimaryKey together with Unique makes recordnummer the table's key. Clustered stays
            ' False.
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        ' The index is appended through the catalog's own entry for the table, looked up by name,
        ' rather than through the local tbl object.
        lCat.Tables(tbl.Name).Indexes.Append(idx)

        ' Closing the connection ends this routine's session on the file before the next routine
        ' opens a new one. The shared tbl and idx are cleared so the next routine starts from
        ' fresh objects.
        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub

    ''' <summary>
    ''' Creates kweekdetail with the same pattern as kweek: an auto-numbered recordnummer as primary
    ''' key, then nullable text columns.
    ''' </summary>
    Private Sub CreateTafelKweekDetail(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "kweekdetail"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "sleutel"
            ' sleutel here holds at most 8 characters, whereas the sleutel column in
            ' vluchtendetail allows 10.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "gekoppeld"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "uitgepikt"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "ringnummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "geslacht"
            ' geslacht holds a single character, the same width as the column of that name in
            ' duiven.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "kleur"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 15)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "info"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 26)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable


        End With

        ' As in every table routine, the table is appended to the catalog before its index is
        ' created and attached.
        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub

    ''' <summary>
    ''' Creates lijsten: an auto-numbered recordnummer key plus 19 nullable text columns.
    ''' </summary>
    Private Sub CreateTafelLijsten(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "lijsten"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "nummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 3)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            ' dag, maand and jaar are three separate 2-character text fields rather than one date
            ' column, so jaar keeps only two characters.
            lkolomnaam = "dag"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "maand"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "jaar"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "losplaats"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "soortwedstrijd"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "lokaal"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "soort"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 10)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "info"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 38)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            ' afg1 to afg5 are five single-character columns added one by one rather than in a
            ' loop like the numbered groups of the parameter table.
            lkolomnaam = "afg1"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "afg2"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "afg3"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "afg4"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "afg5"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "ringnummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "prijzenper"
            ' prijzenper and prijzenin are text of at most 3 characters, so any reader must
            ' convert them before doing arithmetic, and values above 999 do not fit.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 3)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "prijzenin"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 3)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "code"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 40)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        ' The table is appended before the index that refers to its recordnummer column.
        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub


    ''' <summary>
    ''' Creates vluchtendetail: an auto-numbered recordnummer key plus nine nullable text columns.
    ''' </summary>
    Private Sub CreateTafelVluchtenDetail(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "vluchtendetail"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "sleutel"
            ' sleutel is 10 characters wide here, against 8 in kweekdetail.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 10)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "plaats"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 20)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "afgegeven"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "landcode"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "ringnummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "snelheid"
            ' snelheid and prijsgeld are text, not numbers, so sorting on them orders by
            ' characters: "9" comes after "10".
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "prijsgeld"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 9)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "palmares"
            ' palmares holds one character.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
        End With

        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub


    ''' <summary>
    ''' Creates vluchten: an auto-numbered recordnummer key, 16 nullable text columns and one date
    ''' column.
    ''' </summary>
    Private Sub CreateTafelVluchten(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "vluchten"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "referentie"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 5)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "losplaats"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "datum"
            ' datum is an 8-character text field. Ordering on it compares characters, not calendar
            ' values.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "soortwedstrijd"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "lokaal"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "soort"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 10)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "aantal"
            ' aantal, ingekorfd, gezet and gewonnen are all stored as text, with widths of 5, 3, 9
            ' and 9 characters.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 5)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "ingekorfd"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 3)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "gezet"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 9)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "gewonnen"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 9)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "afhouding"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "weer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 50)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "info"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 50)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "sortDatum"
            ' adDate gives a Jet Date/Time column, which sorts by calendar, unlike the text datum
            ' above. It is nullable like the rest.
            .Columns.Append(lkolomnaam, DataTypeEnum.adDate)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "categorienummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "categoriecode"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "wedstrijdcode"
            ' wedstrijdcode is the widest text column in this table, at 36 characters.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 36)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub


    ''' <summary>
    ''' Creates the table named losplaats: an auto-numbered recordnummer key plus naam, wgs1, wgs2
    ''' and basis as nullable text.
    ''' </summary>
    Private Sub CreateTafelLosplaatsen(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "losplaats"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 25)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "wgs1"
            ' wgs1 and wgs2 are text of at most 8 characters each, the same width as the wgs
            ' columns in adres.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "wgs2"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "basis"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 7)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub

    ''' <summary>
    ''' Creates the table named adres with the same build pattern: an auto-numbered recordnummer key
    ''' plus ten nullable text columns.
    ''' </summary>
    Private Sub CreateTafelAdressen(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB
        tbl = New ADOX.Table

        With tbl
            .Name = "adres"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 25)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "adres"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 25)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "postcode"
            ' postcode holds at most 4 characters.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 4)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "gemeente"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 25)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "telefoon"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 15)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "code"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 3)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "info"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 26)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "wgs1"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "wgs2"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "nationaalnummer"
            ' nationaalnummer is 9 characters wide, the same as the column of that name in the
            ' parameter table.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 9)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        lCat.Tables.Append(tbl)

        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing
    End Sub


    ''' <summary>
    ''' Creates the parameter table, the only one here without an auto-number column. It is keyed on
    ''' the 1-character text column nummer. It has 60 columns: nine named fields, five numbered
    ''' groups built in loops (10 + 20 + 10 + 5 + 5) and versie at the end.
    ''' </summary>
    Private Sub CreateTafelParameters(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)

        lCat.ActiveConnection = lDB
        tbl = New ADOX.Table

        With tbl
            .Name = "parameter"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "nummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 40)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "adres"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "gemeente"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "telefoon"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 20)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "nationaalnummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 9)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "emailadres"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 40)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "licentie"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 20)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "taal"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            ' tien parameter-records
            For i = 1 To 10
                ' Str puts a leading space before a positive number, so for i = 3, Str(100 + i) is
                ' " 103" and Right(..., 2) gives "03". Adding 100 supplies the leading zero, so
                ' the names run from paramet01 to paramet10.
                lkolomnaam = "paramet" & Right(Str(100 + i), 2)
                .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 3)
                .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
            Next i
            ' twintig booleaanse velden
            For i = 1 To 20
                lkolomnaam = "parabool" & Right(Str(100 + i), 2)
                ' adBoolean columns become Jet Yes/No fields. They get no nullable attribute and
                ' always hold True or False.
                .Columns.Append(lkolomnaam, DataTypeEnum.adBoolean)
            Next i
            ' 10 tekstvelden
            For i = 1 To 10
                lkolomnaam = "tekst" & Right(Str(100 + i), 2)
                .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 50)
                .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
            Next i

            ' 5 foto-plaatsen
            For i = 1 To 5
                ' Only the last digit is kept here: i = 5 gives " 105", and Right(..., 1) gives
                ' "5", so the names are foto1 to foto5. This works only while i stays at 9 or
                ' below, since i = 10 would yield foto0.
                lkolomnaam = "foto" & Right(Str(100 + i), 1)
                ' adLongVarWChar makes long text columns, so no length argument is given.
                .Columns.Append(lkolomnaam, DataTypeEnum.adLongVarWChar)
                .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
            Next i

            ' 5 vrije velden
            For i = 1 To 5
                lkolomnaam = "vrij" & Right(Str(100 + i), 1)
                .Columns.Append(lkolomnaam, DataTypeEnum.adLongVarWChar)
                .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
            Next i
            ' Versie van de MDB
            lkolomnaam = "versie"
            ' versie is at most 5 characters. CreateRecordParamet writes "6" into it.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 5)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        lCat.Tables.Append(tbl)

        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            ' The primary key is the text column nummer, so the table can hold only one row per
            ' distinct single-character value.
            .Columns.Append("nummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing

    End Sub


    ''' <summary>
    ''' Creates duiven: 35 columns keyed on the auto-numbered recordnummer, with text, long text and
    ''' Yes/No fields.
    ''' </summary>
    Private Sub CreateTafelPedigree(ByRef vDatabestand As String)

        Dim lCat As New Catalog
        Dim lDB As New ADODB.Connection

        lDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vDatabestand)
        lCat.ActiveConnection = lDB

        tbl = New ADOX.Table
        With tbl
            .Name = "duiven"
            .ParentCatalog = lCat

            Dim lkolomnaam As String

            lkolomnaam = "recordnummer"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adInteger)
            .Columns(lkolomnaam).Properties("AutoIncrement").Value = True

            lkolomnaam = "ringnummer"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "naam"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "geslacht"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 1)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "kleur"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 15)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "vader"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "moeder"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 12)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            For i = 1 To 7
                ' For i from 1 to 7, Str(i) is a space followed by one digit, so Right(..., 1)
                ' yields prestatie1 to prestatie7. This form handles single digits only.
                lkolomnaam = "prestatie" & Right(Str(i), 1)
                .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 25)
                .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
            Next

            lkolomnaam = "verkocht"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 20)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "verkochtdatum"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "aangekocht"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 20)     ' zelfde als 'verkocht'
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "aangekochtdatum"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 8)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "eigenkweek"
            ' eigenkweek, ophok, kweekduif and, further down, ingeent are Yes/No columns without
            ' the nullable attribute.
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adBoolean)

            lkolomnaam = "ophok"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adBoolean)

            lkolomnaam = "kweekduif"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adBoolean)

            lkolomnaam = "land"
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 2)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "foto1"
            ' foto1, foto2 and info are long text columns.
            .Columns.Append(lkolomnaam, DataTypeEnum.adLongVarWChar)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "foto2"
            .Columns.Append(lkolomnaam, DataTypeEnum.adLongVarWChar, 0)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            lkolomnaam = "info"
            .Columns.Append(lkolomnaam, DataTypeEnum.adLongVarWChar, 1000)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

            ' De prestaties 8 tot en met 15 toevoegen
            For i = 8 To 15
                ' Len(i.ToString.Trim) is the number of digits in i, so Right keeps exactly those
                ' digits and drops the leading space from Str: i = 8 gives "8" and i = 12 gives
                ' "12". These columns are appended after info, so in column order prestatie8 to
                ' prestatie15 follow info instead of prestatie7, which matters to code that reads
                ' fields by position.
                lkolomnaam = "prestatie" & Right(Str(i), Len(i.ToString.Trim))
                .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 25)
                .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable
            Next

            lkolomnaam = "ingeent"
            .Columns.Append(lkolomnaam, ADOX.DataTypeEnum.adBoolean)

            lkolomnaam = "prestatiekleur"
            ' prestatiekleur is the last column, 30 characters wide.
            .Columns.Append(lkolomnaam, DataTypeEnum.adVarWChar, 30)
            .Columns(lkolomnaam).Attributes = ColumnAttributesEnum.adColNullable

        End With

        lCat.Tables.Append(tbl)
        idx = New ADOX.Index

        With idx
            .Name = "Index01"
            .Columns.Append("recordnummer", DataTypeEnum.adVarWChar, 0)
            .PrimaryKey = True
            .Unique = True
            .Clustered = False
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsAllow
        End With

        lCat.Tables(tbl.Name).Indexes.Append(idx)

        lDB.Close()
        tbl = Nothing : lCat = Nothing : lDB = Nothing : idx = Nothing

    End Sub

    ''' <summary>
    ''' Adds the starting row to the parameter table that CreateTafelParameters has just built.
    ''' nummer is the primary key, so a second call on the same file would try to insert another row
    ''' with nummer "1" and fail at Update.
    ''' </summary>
    Private Sub CreateRecordParamet(vdatabestand As String)

        Dim lDB As New ADODB.Connection
        Dim lRecord As New ADODB.Recordset

        ' Mode takes effect when the connection opens, so it is set before Open.
        lDB.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        lDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & vdatabestand
        lDB.Open()

        ' "Parameter" matches the table created as "parameter" because Jet table names are not
        ' case-sensitive. adCmdTableDirect opens the table itself, and the keyset cursor with
        ' optimistic locking allows AddNew and Update.
        lRecord.Open("Parameter", lDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTableDirect)
        lRecord.AddNew()

        ' "1" is the key value of the row and fits the 1-character nummer column.
        lRecord.Fields("nummer").Value = "1"
        lRecord.Fields("naam").Value = "Voorbeeldbedrijf"
        lRecord.Fields("adres").Value = "Voorbeeldstraat 1"
        lRecord.Fields("gemeente").Value = "1000 Voorbeeldstad"
        lRecord.Fields("telefoon").Value = "000/00.00.00"
        lRecord.Fields("nationaalnummer").Value = ""
        lRecord.Fields("emailadres").Value = "info@voorbeeld.example"
        ' Empty: FrmParamet's licence field takes digits only, and a stored value that fails that
        ' check keeps Einde from closing the form.
        lRecord.Fields("licentie").Value = ""
        lRecord.Fields("taal").Value = "O"
        lRecord.Fields("versie").Value = "6"

        ' Every paramet column is first set to an empty string and a few are overwritten below.
        ' The names are built exactly as in CreateTafelParameters and must stay in step with it.
        For i = 1 To 10
            Dim lkolomnaam As String

            lkolomnaam = "paramet" & Right(Str(100 + i), 2)
            lRecord.Fields(lkolomnaam).Value = ""

        Next

        ' Only paramet01, 02, 03, 05 and 09 receive a value. The other five stay as empty strings.
        lRecord.Fields("paramet01").Value = "1"
        lRecord.Fields("paramet02").Value = "4"
        lRecord.Fields("paramet03").Value = "6"
        lRecord.Fields("paramet05").Value = "2"
        lRecord.Fields("paramet09").Value = "1"

        ' All 20 Yes/No fields start False, and then the nine listed below are set True, leaving
        ' eleven False.
        For i = 1 To 20
            Dim lkolomnaam As String

            lkolomnaam = "parabool" & Right(Str(100 + i), 2)
            lRecord.Fields(lkolomnaam).Value = False

        Next

        lRecord.Fields("parabool01").Value = True
        lRecord.Fields("parabool02").Value = True
        lRecord.Fields("parabool03").Value = True
        lRecord.Fields("parabool04").Value = True
        lRecord.Fields("parabool06").Value = True
        lRecord.Fields("parabool08").Value = True
        lRecord.Fields("parabool09").Value = True
        lRecord.Fields("parabool13").Value = True
        lRecord.Fields("parabool18").Value = True

        ' tekst01 to tekst10 are set to empty strings rather than left NULL.
        For i = 1 To 10
            Dim lkolomnaam As String

            lkolomnaam = "tekst" & Right(Str(100 + i), 2)
            lRecord.Fields(lkolomnaam).Value = ""

        Next

        ' The foto names use the same single-digit suffix as in the table definition, so they run
        ' from foto1 to foto5.
        For i = 1 To 5
            Dim lkolomnaam As String

            lkolomnaam = "foto" & Right(Str(100 + i), 1)
            lRecord.Fields(lkolomnaam).Value = ""
        Next

        ' Each vrij field is filled with the same text.
        For i = 1 To 5
            Dim lkolomnaam As String

            lkolomnaam = "vrij" & Right(Str(100 + i), 1)
            lRecord.Fields(lkolomnaam).Value = "Vrij"
        Next

        ' Nothing is written to the file until Update commits the new row.
        lRecord.Update()

        ' The recordset is closed before the connection it uses.
        lRecord.Close()
        lDB.Close()

        lRecord = Nothing
        lDB = Nothing
    End Sub

    ''' <summary>
    ''' Compacts the database at vBestand by writing a compacted copy to a temporary file and then
    ''' putting that copy in place of the original.
    ''' </summary>
    Public Sub CompactMDB(vBestand As String)
        Dim lEngine As JRO.JetEngine

        Dim Conn As String
        Dim NewConn As String

        ' TempFile is the fixed name hulp.mdb appended to Pat. Any file already there is deleted
        ' first because CompactDatabase will not write over an existing destination.
        Dim TempFile As String = Pat & "hulp.mdb"

        If System.IO.File.Exists(TempFile) Then

            System.IO.File.Delete(TempFile)
        End If

        lEngine = New JRO.JetEngine

        'Kopieren/comprimeren
        Conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vBestand
        ' Engine Type=5 makes JRO write the copy in Jet 4.0 format, whatever the source's format.
        NewConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TempFile & ";Jet OLEDB:Engine Type=5"
        ' Source and destination must be different files, which is why the copy goes to TempFile.
        ' If this call throws, the delete and rename below never run and the original stays as it
        ' was.
        lEngine.CompactDatabase(Conn, NewConn)

        lEngine = Nothing

        ' The original is deleted and the copy renamed into its place only when the original still
        ' exists. Rename moves the file, so TempFile is gone afterwards.
        If System.IO.File.Exists(vBestand) Then

            Kill(vBestand)       '   Verwijderen origineel db-bestand
            Rename(TempFile, vBestand)

        End If

    End Sub

End Module
