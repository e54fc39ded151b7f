' Stand-in for the Jet 4.0 database engine itself: the shared helper under ADODB, ADOX, JRO and
' System.Data.OleDb (OleDb.vb). A .mdb file here is a SQLite database file reached through
' Mono.Data.Sqlite; this module opens it and rewrites Jet SQL into SQLite SQL.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace JetSqlite

    ''' <summary>
    ''' Jet compares text ignoring case and trailing spaces ("AB" = "ab  "). Declared on every text
    ''' column and given to string literals compared with function results.
    ''' </summary>
    <SqliteFunction(Name:="JET", FuncType:=FunctionType.Collation)>
    Public Class JetCollation
        Inherits SqliteFunction

        Public Overrides Function Compare(param1 As String, param2 As String) As Integer
            Return String.Compare(If(param1, "").TrimEnd(" "c), If(param2, "").TrimEnd(" "c),
                                  CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
        End Function
    End Class

    ''' <summary>Jet's Val(x): the leading number of the text; NULL stays NULL.</summary>
    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetVal
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is String Then Return Microsoft.VisualBasic.Conversion.Val(DirectCast(v, String))
            If TypeOf v Is Byte() Then Return Microsoft.VisualBasic.Conversion.Val(Encoding.UTF8.GetString(DirectCast(v, Byte())))
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Module Jet

        Private ReadOnly RegisterLock As New Object
        Private Registered As Boolean

        ''' <summary>The file behind a Jet connection string ("...;Data Source=x.mdb;...") or a plain path.</summary>
        Public Function DataSourcePath(connectionStringOrPath As String) As String
            Dim s As String = If(connectionStringOrPath, "").Trim()
            Dim path As String = s
            If s.Contains("=") Then
                path = ""
                For Each part As String In s.Split(";"c)
                    Dim eq As Integer = part.IndexOf("="c)
                    If eq < 0 Then Continue For
                    Dim key As String = part.Substring(0, eq).Trim().ToLowerInvariant()
                    If key = "data source" OrElse key = "datasource" Then
                        path = part.Substring(eq + 1).Trim().Trim(""""c)
                    End If
                Next
                If path = "" Then Throw New ArgumentException("No Data Source in connection string: " & s)
            End If
            Return LocalPath(path)
        End Function

        ''' <summary>Backslashes are separators; a drive letter (C:\) stands for the root.</summary>
        Public Function LocalPath(path As String) As String
            Dim p As String = path.Replace("\"c, "/"c)
            ' Only the part after the drive letter is kept, so C:\a.mdb and D:\a.mdb both become
            ' /a.mdb here, while Windows keeps the two drives apart.
            If p.Length >= 2 AndAlso p(1) = ":"c AndAlso Char.IsLetter(p(0)) Then
                p = p.Substring(2)
                If Not p.StartsWith("/") Then p = "/" & p
            End If
            Return p
        End Function

        Private Sub RegisterFunctions()
            SyncLock RegisterLock
                If Not Registered Then
                    SqliteFunction.RegisterFunction(GetType(JetCollation))
                    SqliteFunction.RegisterFunction(GetType(JetVal))
                    Registered = True
                End If
            End SyncLock
        End Sub

        ''' <summary>A closed connection to the file; open it with OpenConnection(conn).</summary>
        Public Function NewConnection(connectionStringOrPath As String, Optional failIfMissing As Boolean = True) As SqliteConnection
            RegisterFunctions()
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = DataSourcePath(connectionStringOrPath)
            b.FailIfMissing = failIfMissing
            b.Version = 3
            Return New SqliteConnection(b.ConnectionString)
        End Function

        Public Function OpenConnection(connectionStringOrPath As String, Optional failIfMissing As Boolean = True) As SqliteConnection
            Dim conn As SqliteConnection = NewConnection(connectionStringOrPath, failIfMissing)
            OpenConnection(conn)
            Return conn
        End Function

        ''' <summary>
        ''' Opens the connection and switches automatic indexes off: with the JET collation SQLite
        ''' would miss rows in joins that use one. (Mono.Data.Sqlite cannot run a statement from its
        ''' StateChange event, so every opening goes through here.)
        ''' </summary>
        Public Sub OpenConnection(conn As SqliteConnection)
            conn.Open()
            Execute(conn, "PRAGMA automatic_index=OFF")
        End Sub

        Public Function QuoteName(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Public Function QuoteText(text As String) As String
            Return "'" & text.Replace("'", "''") & "'"
        End Function

        Public Sub Execute(conn As SqliteConnection, sql As String)
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>User tables and views of an open file: name as created, and "TABLE" or "VIEW".</summary>
        Public Function TableList(conn As SqliteConnection) As List(Of KeyValuePair(Of String, String))
            Dim list As New List(Of KeyValuePair(Of String, String))
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = "SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite^_%' ESCAPE '^' ORDER BY name"
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        list.Add(New KeyValuePair(Of String, String)(r.GetString(0), r.GetString(1).ToUpperInvariant()))
                    End While
                End Using
            End Using
            Return list
        End Function

        ' ------------------------------------------------------------------ SQL rewriting

        Private Enum TokenKind
            Space
            Literal
            Quoted
            Bracketed
            Word
            Number
            Parameter
            Symbol
        End Enum

        Private Structure Token
            Public Kind As TokenKind
            Public Text As String
            Public Sub New(kind As TokenKind, text As String)
                Me.Kind = kind
                Me.Text = text
            End Sub
        End Structure

        Private Function Tokenize(sql As String) As List(Of Token)
            Dim list As New List(Of Token)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i)
                Dim start As Integer = i
                If Char.IsWhiteSpace(c) Then
                    While i < n AndAlso Char.IsWhiteSpace(sql(i)) : i += 1 : End While
                    list.Add(New Token(TokenKind.Space, sql.Substring(start, i - start)))
                ElseIf c = "'"c OrElse c = """"c Then
                    i += 1
                    While i < n
                        If sql(i) = c Then
                            If i + 1 < n AndAlso sql(i + 1) = c Then
                                i += 2
                            Else
                                i += 1
                                Exit While
                            End If
                        Else
                            i += 1
                        End If
                    End While
                    list.Add(New Token(If(c = "'"c, TokenKind.Literal, TokenKind.Quoted), sql.Substring(start, i - start)))
                ElseIf c = "["c Then
                    Dim close As Integer = sql.IndexOf("]"c, i)
                    i = If(close < 0, n, close + 1)
                    list.Add(New Token(TokenKind.Bracketed, sql.Substring(start, i - start)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c) : i += 1 : End While
                    list.Add(New Token(TokenKind.Word, sql.Substring(start, i - start)))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                    list.Add(New Token(TokenKind.Number, sql.Substring(start, i - start)))
                ElseIf c = "?"c Then
                    i += 1
                    list.Add(New Token(TokenKind.Parameter, "?"))
                ElseIf c = "@"c AndAlso i + 1 < n AndAlso (Char.IsLetter(sql(i + 1)) OrElse sql(i + 1) = "_"c) Then
                    i += 1
                    While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c) : i += 1 : End While
                    list.Add(New Token(TokenKind.Parameter, sql.Substring(start, i - start)))
                Else
                    Dim two As String = If(i + 1 < n, sql.Substring(i, 2), "")
                    If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "==" OrElse two = "||" Then
                        i += 2
                    Else
                        i += 1
                    End If
                    list.Add(New Token(TokenKind.Symbol, sql.Substring(start, i - start)))
                End If
            End While
            Return list
        End Function

        Private Function IsWord(t As Token, word As String) As Boolean
            Return t.Kind = TokenKind.Word AndAlso String.Equals(t.Text, word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function IsComparison(t As Token) As Boolean
            If t.Kind <> TokenKind.Symbol Then Return False
            Select Case t.Text
                Case "=", "<>", "<", ">", "<=", ">=", "!=", "=="
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Index of the next token that is not white space, or -1.</summary>
        Private Function NextSolid(tokens As List(Of Token), i As Integer) As Integer
            For j As Integer = i + 1 To tokens.Count - 1
                If tokens(j).Kind <> TokenKind.Space Then Return j
            Next
            Return -1
        End Function

        Private Function PreviousSolid(tokens As List(Of Token), i As Integer) As Integer
            For j As Integer = i - 1 To 0 Step -1
                If tokens(j).Kind <> TokenKind.Space Then Return j
            Next
            Return -1
        End Function

        ''' <summary>Name of the n-th (0-based) positional parameter in translated SQL.</summary>
        Public Function ParameterName(index As Integer) As String
            Return "@p" & index.ToString(CultureInfo.InvariantCulture)
        End Function

        Public Function Translate(sql As String) As String
            Dim count As Integer
            Return Translate(sql, count)
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite SQL, on tokens (never inside '...' literals): DELETE * FROM, SELECT TOP n
        ''' (to LIMIT n), left(x,n) (to substr(x,1,n)), "text" literals, string literals next to a
        ''' comparison get COLLATE JET, positional parameters ? (and @name) become @p0, @p1, ...;
        ''' in CREATE/ALTER TABLE the Jet type names. parameterCount returns the number of markers.
        ''' </summary>
        Public Function Translate(sql As String, ByRef parameterCount As Integer) As String
            Dim tokens As List(Of Token) = Tokenize(If(sql, ""))
            parameterCount = 0
            Dim first As Integer = NextSolid(tokens, -1)
            If first >= 0 Then
                Dim second As Integer = NextSolid(tokens, first)
                If (IsWord(tokens(first), "CREATE") OrElse IsWord(tokens(first), "ALTER")) AndAlso
                   second >= 0 AndAlso IsWord(tokens(second), "TABLE") Then
                    Return TranslateTableDefinition(tokens)
                End If
            End If

            ' The last token of the statement proper (a LIMIT for the outer SELECT goes after it).
            Dim last As Integer = tokens.Count - 1
            While last >= 0 AndAlso (tokens(last).Kind = TokenKind.Space OrElse tokens(last).Text = ";")
                last -= 1
            End While

            Dim skip As New HashSet(Of Integer)
            Dim limits As New Dictionary(Of Integer, String)    ' paren depth -> TOP n
            Dim leftCalls As New HashSet(Of Integer)            ' paren depth of a left( awaiting its comma
            Dim depth As Integer = 0
            Dim sb As New StringBuilder()

            For i As Integer = 0 To tokens.Count - 1
                If skip.Contains(i) Then Continue For
                Dim t As Token = tokens(i)
                Dim nxt As Integer = NextSolid(tokens, i)

                Select Case t.Kind
                    Case TokenKind.Word
                        If IsWord(t, "DELETE") AndAlso nxt >= 0 AndAlso tokens(nxt).Text = "*" Then
                            skip.Add(nxt)
                            sb.Append(t.Text)
                        ElseIf IsWord(t, "SELECT") Then
                            sb.Append(t.Text)
                            Dim j As Integer = nxt
                            If j >= 0 AndAlso (IsWord(tokens(j), "DISTINCT") OrElse IsWord(tokens(j), "ALL")) Then j = NextSolid(tokens, j)
                            ' TOP n becomes LIMIT n, which stops at exactly n rows, while Jet's
                            ' TOP also returns the rows that tie with the last one in the ORDER
                            ' BY; in TOP n PERCENT the word PERCENT stays in the text.
                            If j >= 0 AndAlso IsWord(tokens(j), "TOP") Then
                                Dim k As Integer = NextSolid(tokens, j)
                                If k >= 0 AndAlso tokens(k).Kind = TokenKind.Number Then
                                    limits(depth) = tokens(k).Text
                                    skip.Add(j)
                                    skip.Add(k)
                                    If k + 1 < tokens.Count AndAlso tokens(k + 1).Kind = TokenKind.Space Then skip.Add(k + 1)
                                End If
                            End If
                        ElseIf IsWord(t, "LEFT") AndAlso nxt >= 0 AndAlso tokens(nxt).Text = "(" Then
                            ' Only left( is rewritten here; Jet functions such as Mid, Right, Nz
                            ' and UCase pass through unchanged, and SQLite has no functions by
                            ' those names.
                            sb.Append("substr")
                            leftCalls.Add(depth + 1)
                        Else
                            sb.Append(t.Text)
                        End If

                    Case TokenKind.Symbol
                        If t.Text = "(" Then
                            depth += 1
                            sb.Append(t.Text)
                        ElseIf t.Text = ")" Then
                            If limits.ContainsKey(depth) Then
                                sb.Append(" LIMIT ").Append(limits(depth))
                                limits.Remove(depth)
                            End If
                            leftCalls.Remove(depth)
                            depth -= 1
                            sb.Append(t.Text)
                        ElseIf t.Text = "," AndAlso leftCalls.Contains(depth) Then
                            sb.Append(",1,")
                            leftCalls.Remove(depth)
                        Else
                            ' Other symbols pass through as written: Jet's & joins text but is a
                            ' bitwise AND in SQLite, and a #...# date literal is left as it
                            ' stands, which SQLite does not read as a date.
                            sb.Append(t.Text)
                        End If

                    Case TokenKind.Literal, TokenKind.Quoted
                        If t.Kind = TokenKind.Literal Then
                            sb.Append(t.Text)
                        Else
                            ' Jet reads "text" as a string literal.
                            Dim inner As String = t.Text.Substring(1, Math.Max(0, t.Text.Length - 2)).Replace("""""", """")
                            sb.Append(QuoteText(inner))
                        End If
                        Dim prv As Integer = PreviousSolid(tokens, i)
                        Dim compared As Boolean = (prv >= 0 AndAlso IsComparison(tokens(prv))) OrElse
                                                  (nxt >= 0 AndAlso IsComparison(tokens(nxt)))
                        If compared AndAlso Not (nxt >= 0 AndAlso IsWord(tokens(nxt), "COLLATE")) Then
                            sb.Append(" COLLATE JET")
                            ' Keep a literal run into a keyword ('x'order) valid.
                            If i + 1 < tokens.Count AndAlso tokens(i + 1).Kind <> TokenKind.Space AndAlso
                               tokens(i + 1).Kind <> TokenKind.Symbol Then sb.Append(" ")
                        End If

                    Case TokenKind.Parameter
                        sb.Append(ParameterName(parameterCount))
                        parameterCount += 1

                    Case Else
                        sb.Append(t.Text)
                End Select

                If i = last AndAlso limits.ContainsKey(0) Then
                    sb.Append(" LIMIT ").Append(limits(0))
                    limits.Remove(0)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' CREATE/ALTER TABLE in Jet DDL: text types get COLLATE JET (MEMO becomes TEXT: SQLite would
        ''' give MEMO numeric affinity), YESNO/BIT become BIT NOT NULL DEFAULT 0, LONGBINARY a BLOB,
        ''' COUNTER an autoincrement key.
        ''' </summary>
        Private Function TranslateTableDefinition(tokens As List(Of Token)) As String
            Dim sb As New StringBuilder()
            Dim i As Integer = 0
            While i < tokens.Count
                Dim t As Token = tokens(i)
                If t.Kind <> TokenKind.Word OrElse Not IsColumnType(tokens, i) Then
                    sb.Append(t.Text)
                    i += 1
                    Continue While
                End If
                Select Case t.Text.ToUpperInvariant()
                    Case "MEMO", "LONGTEXT"
                        sb.Append("TEXT COLLATE JET")
                    ' CHAR(n) keeps its name and stores values unpadded here, while Jet pads a
                    ' fixed-length text column with spaces to n.
                    Case "TEXT", "VARCHAR", "CHAR"
                        sb.Append(If(t.Text.ToUpperInvariant() = "TEXT", "VARCHAR", t.Text))
                        Dim nxt As Integer = NextSolid(tokens, i)
                        If nxt >= 0 AndAlso tokens(nxt).Text = "(" Then
                            ' Copy the size "(n)" before the collation.
                            Dim j As Integer = i + 1
                            While j < tokens.Count
                                sb.Append(tokens(j).Text)
                                If tokens(j).Text = ")" Then Exit While
                                j += 1
                            End While
                            i = j
                        End If
                        sb.Append(" COLLATE JET")
                    Case "YESNO", "BIT"
                        sb.Append("BIT NOT NULL DEFAULT 0")
                    Case "LONGBINARY"
                        sb.Append("BLOB")
                    Case "COUNTER", "AUTOINCREMENT"
                        ' COUNTER becomes the table's primary key in this stub, while in Jet it
                        ' only numbers the rows; a COUNTER next to a separate PRIMARY KEY, or
                        ' COUNTER(seed, step), gives SQL that SQLite rejects.
                        sb.Append("INTEGER PRIMARY KEY AUTOINCREMENT")
                    Case Else
                        sb.Append(t.Text)
                End Select
                i += 1
            End While
            Return sb.ToString()
        End Function

        ''' <summary>True for the word right after a column name: "(name TYPE", ", name TYPE", "ADD [COLUMN] name TYPE".</summary>
        Private Function IsColumnType(tokens As List(Of Token), i As Integer) As Boolean
            Dim name As Integer = PreviousSolid(tokens, i)
            If name < 0 Then Return False
            Dim k As TokenKind = tokens(name).Kind
            If k <> TokenKind.Word AndAlso k <> TokenKind.Bracketed AndAlso k <> TokenKind.Quoted Then Return False
            If IsWord(tokens(name), "COLUMN") Then Return False
            Dim before As Integer = PreviousSolid(tokens, name)
            If before < 0 Then Return False
            Return tokens(before).Text = "(" OrElse tokens(before).Text = "," OrElse
                   IsWord(tokens(before), "COLUMN") OrElse IsWord(tokens(before), "ADD")
        End Function

    End Module

End Namespace
