Imports ADODB
Imports System.Data.OleDb
Imports ADOX
Imports System.Data.SqlClient
Imports System.Data
Partial Public Class FrmHoofdmenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies pigeons from the source pedigree database into the duiven table of
    ''' InitPedigree.DataBestand, with one pass per parent slot. Each source duiven row points to
    ''' afstamming records by id. idouders holds its parents, and a slot idgraadNk has its own
    ''' parents in idgraad(N+1)(2k-1) and idgraad(N+1)(2k). Worked example: idgraad22 (k = 2) leads
    ''' to idgraad33 and idgraad34, and idgraad34 (k = 4) leads to idgraad47 and idgraad48. The
    ''' passes join on idouders, then idgraad21 and 22, then idgraad31 to 34. Each is run once over
    ''' the duiver column and once over the duivin column, and two passes over stamtekst come last.
    ''' isDuifAanwezig is asked before every AddNew. Where it reports a ring written by an earlier
    ''' pass, that earlier pass decides the ring's sex, parents, text lines and country code, so
    ''' reordering the passes changes which data a shared ancestor gets.
    ''' </summary>
    Private Sub Conduiven2()
        ' The one connection to the target database. It is opened once here and stays open through
        ' every recordset block and both text passes, and only the final statements of the routine
        ' close it.
        Dim xConn As New ADODB.Connection
        ' One Recordset object serves all sixteen passes. It is closed after each block and opened
        ' again on the same table before the next, so every AddNew has to fall between an Open and
        ' the Close that follows it.
        Dim rst As New ADODB.Recordset
        ' Holds the connection string for the target file only. The source file is never opened
        ' through this string.
        Dim connTitel As String
        ' Row index shared by all sixteen loops. Each For statement starts it again at zero, so no
        ' pass depends on where the previous one stopped.
        Dim xx As Integer
        ' Holds three values in turn while one new row is built: the converted ring of the pigeon
        ' being added, then the converted sire ring from its parent record, then the converted dam
        ' ring from that record.
        Dim xDuif As String = ""
        ' Raw text of the ring column for the current row, before any conversion. Only this value
        ' is compared with xLast and tested for blankness.
        Dim xDuiver As String = ""
        ' Raw ring of the last row that passed the repeat test. It is set back to an empty string
        ' before each pass, and blank rings are skipped anyway, so the first non-blank row of a
        ' pass is never taken for a repeat.
        Dim xLast As String = ""
        ' Reused for each pass query and for the two lookups made for every added row. The pass
        ' query has already run before its loop starts, so overwriting xSQL inside the loop does
        ' not change the rows being walked.
        Dim xSQL As String
        ' Holds the whole result of the current pass. Each pass assigns a new table, so once the
        ' next query has run, the rows of the earlier pass can no longer be reached.
        Dim xTable As DataTable
        ' Every source query reads from this fixed path, so the file must exist there before the
        ' routine runs.
        Dim xPedig As String = "C:\aa\pxw40.mdb"
        ' The Jet 4.0 OLE DB provider opens Access .mdb files, so InitPedigree.DataBestand must
        ' name such a file and must be set before this routine runs.
        connTitel = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & InitPedigree.DataBestand

        ' The target is opened read/write, because the routine adds rows to duiven through rst.
        xConn.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        ' Mode and ConnectionString are both set while the connection is still closed, because ADO
        ' applies them when Open is called.
        xConn.ConnectionString = connTitel
        ' Open uses the string set above. If it throws, the routine ends before any recordset has
        ' been opened, so nothing has been written.
        xConn.Open()
        ' The recordset is opened on the whole duiven table with a keyset cursor and optimistic
        ' locking, so AddNew and Update can write through it. Fields are addressed by position, so
        ' the column order of duiven must match the indexes used below.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)


        ' The condition on idouders, a duiven column, drops every afstamming row that has no
        ' matching duiven row, so this left join returns the same rows as an inner join. One row
        ' comes back for each pigeon that has these parents, which is why a duiver value can
        ' repeat many times.
        xSQL = "SELECT afstamming.*,duiven.idouders,duiven.idgraad21," &
        "duiven.idgraad22 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idouders) " &
        "where idouders >0 order by duiver"
        ' Every RunQuery call here is passed xPedig, so the afstamming, duiven and stamtekst
        ' tables in the SQL are read from that file. Only rst writes, and it writes through xConn.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        ' When the first pass query gives Nothing, the routine stops before any AddNew and closes
        ' the recordset and the connection, so the target table is left as it was.
        If xTable Is Nothing Then rst.Close() : xConn.Close() : Exit Sub
        xLast = ""
        ' With an empty result the loop body never runs, and this pass adds nothing.
        For xx = 0 To xTable.Rows.Count - 1
            ' Item returns DBNull.Value for a null column, and its ToString gives an empty string.
            ' A row with no ring in this column is therefore treated as blank and skipped by the
            ' test below.
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            ' Skipping repeats depends on the ORDER BY of the query. Equal values of the column
            ' are adjacent only because the rows are sorted on that same column. xLast holds the
            ' raw column value, not the converted ring. Blank and space-only values are skipped.
            ' Sorting on another column lets the same ring reach this point more than once, and
            ' then only isDuifAanwezig stands between it and a second AddNew.
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                ' xLast is set before the presence check. A ring that isDuifAanwezig reports
                ' present is still remembered, so its further rows in this pass are skipped
                ' without being checked again.
                xLast = xDuiver
                ' Item returns an Object, and the & operator turns it into a string before the ten
                ' spaces are added.
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                ' MaakRingnummer receives the raw value with ten spaces appended. The converted
                ' form is what gets stored in field 1 and checked for presence.
                xDuif = MaakRingnummer(xDuif)
                ' A ring that isDuifAanwezig reports present is skipped entirely. Its existing
                ' parents, texts and country code are not updated from this source.
                If Not isDuifAanwezig(xDuif) Then
                    ' From AddNew to Update the new row exists only in the recordset. The lookups
                    ' below go through RunQuery on the source file and do not touch rst, so they
                    ' do not disturb the pending row.
                    rst.AddNew()
                    ' Field 1 must be set here, before xDuif is reused for the parent rings below.
                    ' After the afstamming lookup, xDuif no longer holds this pigeon's ring.
                    rst.Fields(1).Value = xDuif
                    ' Fields 2 and 4 are written as empty strings in every one of the sixteen
                    ' passes.
                    rst.Fields(2).Value = ""
                    ' Field 3 is "1" in every pass over the duiver column and "2" in every pass
                    ' over the duivin column.
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The parent record is the idgraad21 of the first sorted row for this ring.
                    ' Other rows with the same ring are skipped, even if they carry another id. If
                    ' no afstamming row has the id, fields 5 and 6 keep the empty strings set
                    ' above.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad21"))
                    ' xTable2 is declared inside the If block, so each added pigeon gets its own
                    ' lookup result. Rows skipped as repeats or as already present cause no lookup
                    ' at all.
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    ' Only the first returned record is read. When the id matches no record, the
                    ' whole parent step is passed over.
                    If xTable2.Rows.Count > 0 Then
                        ' The duiver column of the parent record gives the sire ring for field 5.
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        ' A converted ring of "-" is not copied, so the field stays empty instead
                        ' of holding "-". The sire check and the dam check are independent, so one
                        ' field can be filled while the other stays empty.
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        ' The duivin column of the same parent record gives the dam ring for field
                        ' 6. The same "-" test is applied on its own, so a missing sire does not
                        ' stop the dam from being stored.
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    ' The parent lookup result is dropped before the text lookup runs, so the two
                    ' lookups never share a table.
                    xTable2 = Nothing
                    ' stamtekst is matched on the raw source value, not on the MaakRingnummer
                    ' result. Single quotes are doubled so that the value stays one SQL string
                    ' literal. Only the first matching row is used.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    ' One text query runs for each added pigeon. The ring enters the SQL as a
                    ' quoted literal, not as a parameter, which is why the doubling of quotes
                    ' above is needed.
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    ' When a text row is found, all seven lines are copied from it, each cut and
                    ' trimmed the same way. A null line gives an empty string through ToString, so
                    ' the field is written as an empty string.
                    If xTable1.Rows.Count > 0 Then
                        ' Left is applied before Trim, so leading spaces count against the 25
                        ' characters. Worked example: 3 spaces followed by 30 letters gives 22
                        ' letters. A 10-character line ending in 5 spaces gives 5 characters. The
                        ' stored text is never longer than 25 characters.
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        ' Text lines map by position: lijn N goes to field N + 6, so lijn1 fills
                        ' field 7 and lijn7 fills field 13.
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        ' Without a text row, all seven text fields are still written, as empty
                        ' strings. Every new row therefore has fields 7 to 13 set, whichever
                        ' branch runs.
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    ' Fields 14 to 24 get the same fixed values on every new row, apart from field
                    ' 21, which comes from the source. Field 0 is never written by this routine.
                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    ' Fields 18 to 20 get the Boolean False rather than an empty string, so those
                    ' columns of duiven must accept a Boolean value. The same holds in every pass.
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the afstamming row that supplied
                    ' the ring, not from the parent record found through idgraad21.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    ' Field 24 is the highest position written, so duiven needs at least 25
                    ' columns for these positional writes to succeed.
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the row at once, and no transaction wraps the passes. If a
                    ' later step throws, the rows already updated stay in the table, and rst and
                    ' xConn are not closed by this routine.
                    rst.Update()
                End If
            End If
        Next

        ' Same join as above, now sorted on duivin so that the repeat check runs on that column.
        ' Rows get "2" in field 3 and their parents from idgraad22, the record the duiver pass
        ' does not use.
        xSQL = "SELECT afstamming.*,duiven.idouders,duiven.idgraad21," &
        "duiven.idgraad22 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idouders) " &
        "where idouders >0 order by duivin"
        ' Runs the duivin-sorted query on the source file. Its rows replace those of the duiver
        ' pass in xTable.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            ' The repeat test now reads duivin, so a row whose duivin is blank is skipped here
            ' even when its duiver holds a ring.
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            ' Worked example: sorted duivin values "", "B", "B", "C". The blank row fails the Trim
            ' test. The first "B" sets xLast and goes on. The second "B" equals xLast and is
            ' skipped. "C" differs and goes on.
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Of two equal converted rings, the one that reaches this check first is the one
                ' written. Any later row with that ring, in this pass or a later one, gets a row
                ' only if isDuifAanwezig does not report the ring.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The hen's parent record is idgraad22. It is the second slot of generation
                    ' two, paired with idgraad21 as in the rule on the routine.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad22"))
                    ' The lookup reads idgraad22 of the first sorted row for this hen ring, just
                    ' as the duiver pass reads idgraad21 of its first row.
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The hen's text is looked up by its raw duivin value. Worked example: a ring
                    ' AB'12 is written into the SQL as 'AB''12', one literal.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the same row, matching the column
                    ' the ring was read from.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the hen row to the target before the next source row is read.
                    rst.Update()
                End If
            End If
        Next
        ' Closing ends this generation's writes. Each later generation reopens duiven on the same
        ' connection, which stays open until the end of the routine.
        rst.Close()


        'GRAAD 2
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)

        ' Second generation. Joining on idgraad21 returns the afstamming records that the
        ' first-generation duiver pass read its sire and dam rings from. The pigeons added here
        ' are the ones already named in fields 5 and 6 there. Their own parents are in idgraad31.
        ' Rows where idgraad31 is zero or empty are filtered out, so such a pigeon is not added by
        ' this pass. It can still come in through the stamtekst passes, but only if it has a first
        ' text line.
        xSQL = "SELECT afstamming.*,duiven.idgraad21,duiven.idgraad31," &
        "duiven.idgraad32 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad21) " &
        "where idgraad31 >0 order by duiver"
        ' One row comes back for each duiven row whose idgraad21 names an afstamming record. A
        ' record that fills the idgraad21 slot of many pigeons is therefore returned many times
        ' with the same duiver.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            ' As in the first generation, the repeat test uses the raw duiver text. Rows of one
            ' record sit together because they share that text and the query sorts on it.
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' When isDuifAanwezig reports the ring, for instance because an earlier pass wrote
                ' it, the row is skipped and idgraad31 is not read for it.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' Val turns the stored id into a number, so the SQL gets a bare numeric
                    ' literal. Worked example: an idgraad31 of 4507 gives "Select * from
                    ' afstamming where idafstamming=4507". The pass query keeps only rows with
                    ' idgraad31 above zero, so the id here is positive.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad31"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text lookup uses the raw duiver of the record joined on idgraad21. This
                    ' is the same value that went through MaakRingnummer for field 1.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the record joined on idgraad21, so
                    ' the ring, its text lookup key and its country code all come from the same
                    ' source row.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the row, so its ring is in the table before the hen pass of
                    ' this block begins.
                    rst.Update()
                End If
            End If
        Next

        ' Filtered on idgraad32 rather than idgraad31, so a pigeon from the duivin column is kept
        ' only when its own parent record is known, whatever the state of the duiver side.
        xSQL = "SELECT afstamming.*,duiven.idgraad21,duiven.idgraad31," &
        "duiven.idgraad32 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad21) " &
        "where idgraad32 >0 order by duivin"
        ' Same join as the pass before, with its own filter and sort order, so xTable is fetched
        ' again from the source rather than re-sorted in memory.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            ' A blank duivin is skipped even when this record's duiver was added by the pass
            ' before. Each side of a record is handled only by its own pass.
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' A hen ring already written under another role, for example as a sire in an
                ' earlier pass, is offered to isDuifAanwezig here like any other ring.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The code reads idgraad31 for the duiver of the idgraad21 record and
                    ' idgraad32 for its duivin. With N = 2 and k = 1 these match 2k - 1 = 1 and 2k
                    ' = 2 of the slot rule.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad32"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The lookup key is the raw duivin of the idgraad21 record, with quotes
                    ' doubled.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the record joined on idgraad21,
                    ' the same row and column that gave the ring.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the row before the next source row is read.
                    rst.Update()
                End If
            End If
        Next
        ' Closing here ends the idgraad21 block. Every row written in it is in the table before
        ' the idgraad22 block reopens the recordset.
        rst.Close()


        ' Opened with the same cursor, lock and command type as every other block, so AddNew and
        ' Update behave the same way in each.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)

        ' Joining on idgraad22 returns the records the first-generation duivin pass took its sire
        ' and dam from. Their parents are in idgraad33 for the duiver column and idgraad34 for the
        ' duivin column.
        xSQL = "SELECT afstamming.*,duiven.idgraad22,duiven.idgraad33," &
        "duiven.idgraad34 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad22) " &
        "where idgraad33 >0 order by duiver"
        ' Filtered on idgraad33 only. A record with idgraad34 set but idgraad33 not set gives no
        ' sire here, but can still give a hen in the next pass.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' A sire reached through idgraad22 that was already written through idgraad21, or
                ' as a first-generation pigeon, is skipped if isDuifAanwezig reports it. Its
                ' parents then stay as that earlier pass stored them.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The sire of an idgraad22 record takes its parent record from idgraad33 of
                    ' the first sorted row for its ring.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad33"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duiver of the idgraad22 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the idgraad22 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the sire row of this block.
                    rst.Update()
                End If
            End If
        Next

        ' Same join, sorted on duivin and filtered on idgraad34. Rows with idgraad34 zero or empty
        ' are not added by this pass.
        xSQL = "SELECT afstamming.*,duiven.idgraad22,duiven.idgraad33," &
        "duiven.idgraad34 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad22) " &
        "where idgraad34 >0 order by duivin"
        ' Fetched again in duivin order, so equal hen rings are adjacent for the xLast test.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Hens already written through idgraad21, idgraad22's sire pass or the first
                ' generation reach this check before any AddNew.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The parent record of the hen comes from idgraad34. By the slot rule this is
                    ' the 2k position for k = 2.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad34"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duivin of the idgraad22 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the idgraad22 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the hen row of this block.
                    rst.Update()
                End If
            End If
        Next
        ' Closing ends the second generation. Only the four third-generation blocks and the text
        ' block are left.
        rst.Close()


        ' The first of four third-generation blocks. Each joins on one of idgraad31 to idgraad34
        ' and holds a sire pass and a hen pass.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)

        ' Third generation, joined on idgraad31. The parents come from idgraad41 and idgraad42. No
        ' pass joins on idgraad41 to idgraad48, so pigeons in those records are written only as
        ' sire and dam rings in fields 5 and 6 of the rows added here, unless the stamtekst passes
        ' add them.
        xSQL = "SELECT afstamming.*,duiven.idgraad31,duiven.idgraad41," &
        "duiven.idgraad42 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad31) " &
        "where idgraad41 >0 order by duiver"
        ' One row comes back for each duiven row whose idgraad31 names an afstamming record. It is
        ' kept only when idgraad41 is above zero.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' A third-generation sire that an earlier block already wrote is skipped here if
                ' isDuifAanwezig reports it. Its parents are then not taken from idgraad41.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The ids in idgraad41 to idgraad48 are used only as lookup keys in the
                    ' third-generation blocks. They supply field 5 and field 6 rings, never new
                    ' rows.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad41"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duiver of the idgraad31 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the idgraad31 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the sire row of the idgraad31 block.
                    rst.Update()
                End If
            End If
        Next

        xSQL = "SELECT afstamming.*,duiven.idgraad31,duiven.idgraad41," &
        "duiven.idgraad42 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad31) " &
        "where idgraad42 >0 order by duivin"
        ' Same join, filtered on idgraad42 and sorted on duivin. The hen side of a record is kept
        ' when its own parent id is set, whatever idgraad41 holds.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Hen rings that the sire pass of this block, or any earlier block, already wrote
                ' reach this check first.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The code reads idgraad42 for the duivin of the idgraad31 record. With N = 3
                    ' and k = 1, 2k = 2 gives the second slot of generation four.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad42"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duivin of the idgraad31 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the idgraad31 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the hen row of the idgraad31 block.
                    rst.Update()
                End If
            End If
        Next
        ' Closing ends the idgraad31 block before the idgraad32 block opens.
        rst.Close()


        ' Reopened for the idgraad32 block. Rows already written by the earlier blocks stay in the
        ' table.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)

        ' Joined on idgraad32. By the slot rule, its parents are idgraad43 for the duiver column
        ' and idgraad44 for the duivin column.
        xSQL = "SELECT afstamming.*,duiven.idgraad32,duiven.idgraad43," &
        "duiven.idgraad44 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad32) " &
        "where idgraad43 >0 order by duiver"
        ' Kept when idgraad43 is above zero. One row comes back for each duiven row that names the
        ' record in idgraad32.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' A sire from an idgraad32 record that an earlier pass already wrote is skipped if
                ' isDuifAanwezig reports it.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' With N = 3 and k = 2, 2k - 1 = 3, so the duiver of an idgraad32 record reads
                    ' its parents from idgraad43.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad43"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duiver of the idgraad32 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the idgraad32 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the sire row of the idgraad32 block.
                    rst.Update()
                End If
            End If
        Next

        ' Same join, filtered on idgraad44 and sorted on duivin for the hen side.
        xSQL = "SELECT afstamming.*,duiven.idgraad32,duiven.idgraad43," &
        "duiven.idgraad44 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad32) " &
        "where idgraad44 >0 order by duivin"
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Hen rings already written by any earlier pass reach this check before an AddNew.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' With k = 2, 2k = 4, so the duivin of an idgraad32 record reads its parents
                    ' from idgraad44.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad44"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duivin of the idgraad32 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the idgraad32 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the hen row of the idgraad32 block.
                    rst.Update()
                End If
            End If
        Next
        ' Closing ends the idgraad32 block.
        rst.Close()


        ' Reopened for the idgraad33 block.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)


        ' Joined on idgraad33. Its parents are idgraad45 for the duiver column and idgraad46 for
        ' the duivin column.
        xSQL = "SELECT afstamming.*,duiven.idgraad33,duiven.idgraad45," &
        "duiven.idgraad46 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad33) " &
        "where idgraad45 >0 order by duiver"
        ' Kept when idgraad45 is above zero. One row comes back for each duiven row that names the
        ' record in idgraad33.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' A sire from an idgraad33 record that an earlier pass already wrote is skipped if
                ' isDuifAanwezig reports it.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' With N = 3 and k = 3, 2k - 1 = 5, so idgraad45 is the parent slot read for
                    ' the duiver.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad45"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duiver of the idgraad33 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the idgraad33 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the sire row of the idgraad33 block.
                    rst.Update()
                End If
            End If
        Next

        xSQL = "SELECT afstamming.*,duiven.idgraad33,duiven.idgraad45," &
        "duiven.idgraad46 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad33) " &
        "where idgraad46 >0 order by duivin"
        ' Same join, filtered on idgraad46 and sorted on duivin for the hen side.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Hen rings already written by any earlier pass reach this check before an AddNew.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' With k = 3, 2k = 6, so idgraad46 is the parent slot read for the duivin.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad46"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duivin of the idgraad33 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the idgraad33 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the hen row of the idgraad33 block.
                    rst.Update()
                End If
            End If
        Next
        ' Closing ends the idgraad33 block.
        rst.Close()


        ' Reopened for the last generation block.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)


        ' Joined on idgraad34, the last third-generation slot. Its parents are idgraad47 for the
        ' duiver column and idgraad48 for the duivin column.
        xSQL = "SELECT afstamming.*,duiven.idgraad34,duiven.idgraad47," &
        "duiven.idgraad48 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad34) " &
        "where idgraad47 >0 order by duiver"
        ' Kept when idgraad47 is above zero. One row comes back for each duiven row that names the
        ' record in idgraad34.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)

        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duiver").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duiver") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' A sire from an idgraad34 record that an earlier pass already wrote is skipped if
                ' isDuifAanwezig reports it.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The parent record of the sire comes from idgraad47 of the first sorted row
                    ' for its ring.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad47"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duiver of the idgraad34 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duiver").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduiver of the idgraad34 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduiver").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the sire row of the idgraad34 block.
                    rst.Update()
                End If
            End If
        Next


        xSQL = "SELECT afstamming.*,duiven.idgraad34,duiven.idgraad47," &
        "duiven.idgraad48 FROM (afstamming left join duiven on afstamming.idafstamming=duiven.idgraad34) " &
        "where idgraad48 >0 order by duivin"
        ' Same join, filtered on idgraad48 and sorted on duivin. This is the last generation pass.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            xDuiver = xTable.Rows(xx).Item("duivin").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("duivin") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Hen rings already written by any of the fourteen generation passes before this
                ' one reach this check first.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The parent record of the hen comes from idgraad48.
                    xSQL = "Select * from afstamming where idafstamming=" & Val(xTable.Rows(xx).Item("idgraad48"))
                    Dim xTable2 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable2.Rows.Count > 0 Then
                        xDuif = xTable2.Rows(0).Item("duiver") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(5).Value = xDuif
                        End If
                        xDuif = xTable2.Rows(0).Item("duivin") & Space(10)
                        xDuif = MaakRingnummer(xDuif)
                        If xDuif.Trim <> "-" Then
                            rst.Fields(6).Value = xDuif
                        End If
                    End If
                    xTable2 = Nothing
                    ' The text is looked up by the raw duivin of the idgraad34 record.
                    xSQL = "Select * from stamtekst where ringcode='" & xTable.Rows(xx).Item("duivin").ToString.Replace("'", "''") & "'"
                    Dim xTable1 = RunQuery(xPedig, xSQL, False, Nothing)
                    If xTable1.Rows.Count > 0 Then
                        rst.Fields(7).Value = Strings.Left(xTable1.Rows(0).Item("lijn1").ToString, 25).Trim
                        rst.Fields(8).Value = Strings.Left(xTable1.Rows(0).Item("lijn2").ToString, 25).Trim
                        rst.Fields(9).Value = Strings.Left(xTable1.Rows(0).Item("lijn3").ToString, 25).Trim
                        rst.Fields(10).Value = Strings.Left(xTable1.Rows(0).Item("lijn4").ToString, 25).Trim
                        rst.Fields(11).Value = Strings.Left(xTable1.Rows(0).Item("lijn5").ToString, 25).Trim
                        rst.Fields(12).Value = Strings.Left(xTable1.Rows(0).Item("lijn6").ToString, 25).Trim
                        rst.Fields(13).Value = Strings.Left(xTable1.Rows(0).Item("lijn7").ToString, 25).Trim
                    Else
                        rst.Fields(7).Value = ""
                        rst.Fields(8).Value = ""
                        rst.Fields(9).Value = ""
                        rst.Fields(10).Value = ""
                        rst.Fields(11).Value = ""
                        rst.Fields(12).Value = ""
                        rst.Fields(13).Value = ""
                    End If
                    xTable1 = Nothing

                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landduivin of the idgraad34 record.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landduivin").ToString.Trim
                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the last generation row.
                    rst.Update()
                End If
            End If
        Next
        ' Closing ends the generation blocks. The recordset is opened once more for the two text
        ' passes.
        rst.Close()
        ' Both text passes share this open recordset, and the final statements close it.
        rst.Open("duiven", xConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTable)

        ' These passes add pigeons known only by pedigree text: any duiver in afstamming that has
        ' a stamtekst row whose first line is not blank. The comma join with a WHERE works as an
        ' inner join. A pigeon with blank lijn1 but text in later lines is not picked up. Rows
        ' come back once per afstamming record that names the ring, so the sort on ringcode keeps
        ' the repeats adjacent for the xLast check.
        xSQL = "SELECT afstamming.duiver,stamtekst.* FROM Afstamming,stamtekst" &
        " where afstamming.duiver = stamtekst.ringcode and trim(lijn1)<>'' order by ringcode"
        ' Both tables are read from the source file. A null lijn1 makes the SQL comparison
        ' unknown, so such rows are dropped as well as blank ones. A ring named as duiver in three
        ' records comes back three times.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            ' By the join condition, ringcode equals afstamming.duiver in every row, so testing
            ' ringcode is the same as testing the duiver column.
            xDuiver = xTable.Rows(xx).Item("ringcode").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                ' The conversion receives ringcode with ten spaces appended, the same input form
                ' the generation passes use.
                xDuif = xTable.Rows(xx).Item("ringcode") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' These passes run after all generation passes. A ring is added here only if
                ' isDuifAanwezig does not report it at this point, and then it gets text lines but
                ' no parents.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    ' This pass runs before the duivin pass, so a ring found in both columns is
                    ' written with "1" whenever isDuifAanwezig does not yet report it.
                    rst.Fields(3).Value = "1"
                    rst.Fields(4).Value = ""
                    ' Parent rings are never filled in these passes, because stamtekst carries no
                    ' link to an afstamming record.
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    ' The text lines come from the joined row itself, with the same 25-character
                    ' cut as in the generation passes.
                    rst.Fields(7).Value = Strings.Left(xTable.Rows(xx).Item("lijn1").ToString, 25).Trim
                    rst.Fields(8).Value = Strings.Left(xTable.Rows(xx).Item("lijn2").ToString, 25).Trim
                    rst.Fields(9).Value = Strings.Left(xTable.Rows(xx).Item("lijn3").ToString, 25).Trim
                    rst.Fields(10).Value = Strings.Left(xTable.Rows(xx).Item("lijn4").ToString, 25).Trim
                    rst.Fields(11).Value = Strings.Left(xTable.Rows(xx).Item("lijn5").ToString, 25).Trim
                    rst.Fields(12).Value = Strings.Left(xTable.Rows(xx).Item("lijn6").ToString, 25).Trim
                    rst.Fields(13).Value = Strings.Left(xTable.Rows(xx).Item("lijn7").ToString, 25).Trim
                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code here comes from landcode in stamtekst, not from landduiver
                    ' as in the generation passes.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landcode").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the text-only row.
                    rst.Update()
                End If
            End If
        Next

        ' Same as the pass above for the duivin column. Rings already written by any earlier pass
        ' are skipped here.
        xSQL = "SELECT afstamming.duivin,stamtekst.* FROM Afstamming,stamtekst" &
        " where afstamming.duivin = stamtekst.ringcode and trim(lijn1)<>'' order by ringcode"
        ' A ring that is duiver in some records and duivin in others also appears in this result.
        ' It gets a row here only if no earlier pass wrote it.
        xTable = RunQuery(xPedig, xSQL, False, Nothing)
        xLast = ""
        For xx = 0 To xTable.Rows.Count - 1
            ' Rows are sorted on ringcode, so the xLast test works the same way as in the duiver
            ' text pass.
            xDuiver = xTable.Rows(xx).Item("ringcode").ToString
            If (xDuiver <> xLast And xDuiver.Trim <> "") Then
                xLast = xDuiver
                xDuif = xTable.Rows(xx).Item("ringcode") & Space(10)
                xDuif = MaakRingnummer(xDuif)
                ' Rings from this pass reach isDuifAanwezig after every generation pass and the
                ' duiver text pass.
                If Not isDuifAanwezig(xDuif) Then
                    rst.AddNew()
                    rst.Fields(1).Value = xDuif
                    rst.Fields(2).Value = ""
                    ' Field 3 is "2" only for rings not already added by the duiver text pass or
                    ' by a generation pass.
                    rst.Fields(3).Value = "2"
                    rst.Fields(4).Value = ""
                    rst.Fields(5).Value = ""
                    rst.Fields(6).Value = ""
                    rst.Fields(7).Value = Strings.Left(xTable.Rows(xx).Item("lijn1").ToString, 25).Trim
                    rst.Fields(8).Value = Strings.Left(xTable.Rows(xx).Item("lijn2").ToString, 25).Trim
                    rst.Fields(9).Value = Strings.Left(xTable.Rows(xx).Item("lijn3").ToString, 25).Trim
                    rst.Fields(10).Value = Strings.Left(xTable.Rows(xx).Item("lijn4").ToString, 25).Trim
                    rst.Fields(11).Value = Strings.Left(xTable.Rows(xx).Item("lijn5").ToString, 25).Trim
                    rst.Fields(12).Value = Strings.Left(xTable.Rows(xx).Item("lijn6").ToString, 25).Trim
                    rst.Fields(13).Value = Strings.Left(xTable.Rows(xx).Item("lijn7").ToString, 25).Trim
                    rst.Fields(14).Value = ""
                    rst.Fields(15).Value = ""
                    rst.Fields(16).Value = ""
                    rst.Fields(17).Value = ""
                    rst.Fields(18).Value = False
                    rst.Fields(19).Value = False
                    rst.Fields(20).Value = False
                    ' The country code comes from landcode of the joined text row.
                    rst.Fields(21).Value = xTable.Rows(xx).Item("landcode").ToString.Trim

                    rst.Fields(22).Value = ""
                    rst.Fields(23).Value = ""
                    rst.Fields(24).Value = ""
                    ' Update writes the last row of the routine.
                    rst.Update()
                End If
            End If
        Next


        ' The recordset and the connection are closed only here, after all passes have finished.
        rst.Close()
        ' The recordset reference is dropped once its last Close is done.
        rst = Nothing
        ' The connection is closed after the recordset, which ends the target session opened at
        ' the start.
        xConn.Close()
        ' The connection reference is dropped as well, so neither object is used again after the
        ' routine returns.
        xConn = Nothing


    End Sub

End Class
