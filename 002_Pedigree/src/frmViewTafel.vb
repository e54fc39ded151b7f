Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json
Public Class FrmViewTafel
    Private Tafel As System.Data.DataTable
    Const Versie As String = "View table 2.0 : "
    Public Sub Start(vTafel As System.Data.DataTable)
        dg.DataSource = vTafel
        Tafel = vTafel
        ' Str puts a leading space before a non-negative number, e.g. Str(12) gives " 12".
        Me.Text = Versie & vTafel.TableName & "      Records : " & Str(vTafel.Rows.Count)
        Me.ShowDialog()
    End Sub

    Private Sub FrmViewTafel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The file and the table are created only when missing. A later click appends the rows
        ' again to the same table.
        SaveDataTableToMdb(Tafel, "c:\a\test.mdb", "Tafel")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataTableToXmlBasic.WriteDataTableToXml(Tafel, "c:\a\test.xml", False)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataTableToJson_Newtonsoft.DataTableToJson(Tafel, False)

    End Sub

End Class
Friend Module AccessWriter

    ' --- (Optioneel) lege MDB maken op schijf (DDL) via ADOX ---
    ' Ondersteunt standaard Jet (Access 2000/2003 .mdb). Voor .accdb wordt ACE als terugval gebruikt.
    Private Sub CreateEmptyMdb(mdbPath As String)
        ' Vereist COM reference: "Microsoft ADO Ext. for DDL and Security (ADOX)"
        ' (in VB.NET project: Project > Add Reference > COM > ADOX)
        Dim dir = Path.GetDirectoryName(mdbPath)
        If Not String.IsNullOrEmpty(dir) AndAlso Not Directory.Exists(dir) Then
            Directory.CreateDirectory(dir)
        End If
        If File.Exists(mdbPath) Then
            ' Bestaand bestand eerst verwijderen als je het wil overschrijven:
            File.Delete(mdbPath)
        End If

        ' Connection string voor Jet 4.0 (voor ACE gebruik je "Microsoft.ACE.OLEDB.12.0")
        Dim connStr As String = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={mdbPath};Jet OLEDB:Engine Type=5;"

        ' ADOX create (Jet)
        Try
            Dim cat As New ADOX.CatalogClass()
            DirectCast(cat, ADOX._Catalog).Create(connStr)
            ' Create leaves its connection open.
            cat.ActiveConnection.Close()
        Catch ex As Exception
            ' Fallback: probeer ACE (als je met .accdb werkt)
            Dim connStrAce As String = $"Provider=Microsoft.ACE.OLEDB.12.0;Data Source={mdbPath};Jet OLEDB:Engine Type=5;"
            ' If ACE fails too, its exception reaches the caller and the Jet error is dropped.
            Dim cat2 As New ADOX.CatalogClass()
            DirectCast(cat2, ADOX._Catalog).Create(connStrAce)
            cat2.ActiveConnection.Close()
        End Try
    End Sub

    ' --- Hulp: bouw CREATE TABLE op basis van de DataTable-kolommen ---
    Private Function BuildCreateTableSql(tableName As String, dt As DataTable) As String
        Dim sb As New StringBuilder()
        ' SanitizeName turns "[" and "]" into "_", so a name cannot close the bracket early. For
        ' example, "a]b" becomes [a_b].
        sb.Append("CREATE TABLE [").Append(SanitizeName(tableName)).Append("] (")

        Dim parts As New List(Of String)
        For Each col As DataColumn In dt.Columns
            Dim colName As String = "[" & SanitizeName(col.ColumnName) & "]"
            Dim colType As String = MapAccessTypeDefinition(col)
            Dim nullClause As String = If(col.AllowDBNull, "", " NOT NULL")
            parts.Add($"{colName} {colType}{nullClause}")
        Next

        sb.Append(String.Join(", ", parts))
        sb.Append(")")
        Return sb.ToString()
    End Function

    ' --- Hulp: bouw INSERT statement met parameters (@p1, @p2, ...) ---
    Private Function BuildInsertSql(tableName As String, dt As DataTable) As String
        ' Parameter names come from the same sanitized names, in column order.
        Dim colNames = dt.Columns.Cast(Of DataColumn)().Select(Function(c) "[" & SanitizeName(c.ColumnName) & "]").ToArray()
        Dim paramNames = dt.Columns.Cast(Of DataColumn)().Select(Function(c) "@" & SanitizeName(c.ColumnName)).ToArray()
        Dim colList = String.Join(", ", colNames)
        Dim paramList = String.Join(", ", paramNames)
        Return $"INSERT INTO [{SanitizeName(tableName)}] ({colList}) VALUES ({paramList})"
    End Function

    ' --- Hulp: controleer of tabel al bestaat ---
    Private Function TableExists(conn As OleDbConnection, tableName As String) As Boolean
        ' The restrictions are catalog, schema, table name and table type. Only user tables of
        ' type "TABLE" count.
        Dim schema = conn.GetSchema("Tables", {Nothing, Nothing, tableName, "TABLE"})
        Return schema.Rows.Count > 0
    End Function

    ' --- Bepaal juiste OleDb connection string (Jet vs ACE) ---
    Private Function GetOleDbConnectionString(mdbPath As String) As String
        ' Probeer Jet 4.0 voor .mdb ; voor .accdb zou je ACE moeten gebruiken
        ' Hier tonen we: eerst Jet; als dat faalt, ACE.
        Dim jet = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={mdbPath};Persist Security Info=False;"
        Dim ace = $"Provider=Microsoft.ACE.OLEDB.12.0;Data Source={mdbPath};Persist Security Info=False;"

        ' Jet 4.0 exists only for 32-bit processes, so in a 64-bit process this Open throws and
        ' ACE is tried. Each probe connection is closed when its Using block exits.
        Try
            Using test As New OleDbConnection(jet)
                test.Open()
                Return jet
            End Using
        Catch
            Using test2 As New OleDbConnection(ace)
                test2.Open()
                Return ace
            End Using
        End Try
    End Function

    ' --- Eenvoudige type-mapping naar Access DDL-type ---
    Private Function MapAccessTypeDefinition(col As DataColumn) As String
        Select Case col.DataType
            ' Jet DDL INTEGER is 32-bit, so both Short and Integer fit.
            Case GetType(Integer), GetType(Short)
                Return "INTEGER"
            Case GetType(Long)
                ' 19 digits hold the largest Long, 9223372036854775807.
                Return "NUMERIC(19)"
            Case GetType(Decimal)
                Return "DOUBLE" ' Jet heeft geen vast decimal-type zonder precisie; gebruik DOUBLE of NUMERIC
            Case GetType(Double), GetType(Single)
                Return "DOUBLE"
            Case GetType(Date), GetType(DateTime)
                Return "DATETIME"
            Case GetType(Boolean)
                Return "YESNO"
            Case GetType(Byte())
                Return "LONGBINARY"
            Case GetType(String)
                Dim maxLen = col.MaxLength
                ' Als je mooie lengtes hebt (en niet "onbeperkt"), gebruik TEXT(n) of MEMO voor langere strings
                If maxLen > 0 AndAlso maxLen <= 255 Then
                    Return $"TEXT({maxLen})"
                Else
                    Return "MEMO"
                End If
            Case Else
                ' Fallback: alles wat niet herkend is als tekst opslaan (pas aan naar wens)
                Return "MEMO"
        End Select
    End Function


    ' --- Eenvoudige parameter-type mapping voor OleDbParameters ---
    Private Function MapOleDbType(t As System.Type) As OleDbType
        Select Case t
            Case GetType(Integer), GetType(Short)
                Return OleDbType.Integer
            Case GetType(Long)
                ' Numeric matches the NUMERIC(19) column made for Long.
                Return OleDbType.Numeric
            Case GetType(Decimal)
                Return OleDbType.Decimal
            Case GetType(Double) : Return OleDbType.Double
            Case GetType(Single) : Return OleDbType.Single
            Case GetType(Date), GetType(DateTime) : Return OleDbType.Date
            Case GetType(Boolean) : Return OleDbType.Boolean
            Case GetType(Byte()) : Return OleDbType.LongVarBinary
            ' LongVarChar serves both TEXT(n) and MEMO columns.
            Case GetType(String) : Return OleDbType.LongVarChar
            Case Else : Return OleDbType.LongVarChar
        End Select
    End Function

    ' --- Naam sanitiseren (tabel/kolomnamen) ---
    Private Function SanitizeName(name As String) As String
        ' Different names can end up the same: "a.b" and "a/b" both become "a_b".
        If String.IsNullOrEmpty(name) Then Return "Unnamed"
        Dim badChars As Char() = {ChrW(0), "."c, ";"c, "'"c, """"c, "/"c, "\"c, "["c, "]"c}
        Dim sb As New StringBuilder()
        For Each ch In name
            If badChars.Contains(ch) Then
                sb.Append("_") ' vervang ongeldige tekens door underscore
            Else
                sb.Append(ch)
            End If
        Next
        ' Trim runs after the replacement, so a name of only spaces comes back as "".
        Return sb.ToString().Trim()
    End Function

    ' ===============================================================
    ' PUBLIEK: Sla DataTable op in MDB (met optionele DB/tabel-creatie)
    ' ===============================================================
    Public Sub SaveDataTableToMdb(dt As DataTable,
                              mdbPath As String,
                              tableName As String,
                              Optional createIfNotExists As Boolean = True,
                              Optional createDbIfMissing As Boolean = True)

        ' All arguments are checked before any file or directory is touched.
        If dt Is Nothing Then Throw New ArgumentNullException(NameOf(dt))
        If String.IsNullOrWhiteSpace(mdbPath) Then Throw New ArgumentException("mdbPath is leeg.")
        If String.IsNullOrWhiteSpace(tableName) Then Throw New ArgumentException("tableName is leeg.")

        ' Optioneel: lege DB aanmaken als die nog niet bestaat
        If createDbIfMissing AndAlso Not File.Exists(mdbPath) Then
            CreateEmptyMdb(mdbPath)
        End If

        ' Also reached when createDbIfMissing is False and the file is absent.
        If Not File.Exists(mdbPath) Then
            Throw New FileNotFoundException("MDB bestand niet gevonden (aanmaken mislukt).", mdbPath)
        End If

        Dim conStr = GetOleDbConnectionString(mdbPath)

        Using conn As New OleDbConnection(conStr)
            conn.Open()

            ' Tabel aanmaken indien gewenst
            If createIfNotExists AndAlso Not TableExists(conn, tableName) Then
                Dim createSql = BuildCreateTableSql(tableName, dt)
                Using createCmd As New OleDbCommand(createSql, conn)
                    createCmd.ExecuteNonQuery()
                End Using
            End If

            ' Bereid INSERT voor met parameters
            Dim insertSql = BuildInsertSql(tableName, dt)
            Using insertCmd As New OleDbCommand(insertSql, conn)

                insertCmd.Parameters.Clear()

                ' Parameters maken op basis van DataTable kolommen
                For Each col As DataColumn In dt.Columns
                    ' OleDb binds parameters by position, not by name, so they must be added in
                    ' the same column order as the INSERT list.
                    Dim p As New OleDbParameter("@" & SanitizeName(col.ColumnName), MapOleDbType(col.DataType))
                    insertCmd.Parameters.Add(p)
                Next

                ' Gebruik een transactie voor performance
                Using tx = conn.BeginTransaction()
                    ' OleDb requires the pending transaction on every command run on this
                    ' connection, or ExecuteNonQuery throws.
                    insertCmd.Transaction = tx

                    For Each row As DataRow In dt.Rows
                        For i As Integer = 0 To dt.Columns.Count - 1
                            Dim col = dt.Columns(i)
                            Dim val = If(row.IsNull(col), DBNull.Value, row(col))

                            ' Optioneel: behandel speciale waarden voor specifieke types
                            If val IsNot DBNull.Value Then
                                ' Only columns typed Date are clamped to Jet's range, which starts at
                                ' 1/1/100. For example, 1/1/1800 is stored as it is.
                                If col.DataType Is GetType(Date) Then
                                    ' Zorg dat geldige datumrange blijft binnen Jet-verwachting
                                    Dim dt0 As Date = CDate(val)
                                    If dt0 < #1/1/0100# Then dt0 = #1/1/0100#
                                    If dt0 > #12/31/9999# Then dt0 = #12/31/9999#
                                    val = dt0
                                ElseIf col.DataType Is GetType(Boolean) Then
                                    ' Access stockt Boolean als -1 (True) of 0 (False)
                                    val = CBool(val)
                                End If
                            End If

                            ' Index i matches column i, because the parameters were added in that
                            ' order.
                            insertCmd.Parameters(i).Value = val
                        Next
                        insertCmd.ExecuteNonQuery()
                    Next

                    tx.Commit()
                End Using
            End Using
        End Using
    End Sub

End Module
