' Stand-in for ADOX (Microsoft ADO Ext. 2.x for DDL and Security) on Jet 4.0: Catalog, Tables,
' Table, Columns, Column, Indexes, Index, Key over a .mdb file that is a SQLite database here (see
' JetSqlite.vb). Appending a table or an index to a catalog's table creates it in the file at once.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Globalization
Imports Mono.Data.Sqlite
Imports JetSqlite

Namespace ADOX

    Public Enum DataTypeEnum
        adInteger = 3
        adBoolean = 11
        adDate = 7
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Enum ColumnAttributesEnum
        adColFixed = 1
        adColNullable = 2
    End Enum

    Public Enum AllowNullsEnum
        adIndexNullsAllow = 0
        adIndexNullsDisallow = 1
        adIndexNullsIgnore = 2
        adIndexNullsIgnoreAny = 4
    End Enum

    Public Interface _Catalog
        Function Create(ConnectString As String) As Object
        Property ActiveConnection As Object
        ReadOnly Property Tables As Tables
    End Interface

    Public Class Catalog
        Implements _Catalog

        Private _connection As ADODB.Connection
        Private ReadOnly _tables As Tables

        Public Sub New()
            _tables = New Tables(Me)
        End Sub

        ''' <summary>An open ADODB.Connection, or a connection string that is opened here.</summary>
        Public Property ActiveConnection As Object Implements _Catalog.ActiveConnection
            Get
                Return _connection
            End Get
            Set(value As Object)
                If TypeOf value Is ADODB.Connection Then
                    _connection = DirectCast(value, ADODB.Connection)
                ElseIf value Is Nothing Then
                    _connection = Nothing
                Else
                    Dim c As New ADODB.Connection()
                    c.Open(CStr(value))
                    _connection = c
                End If
            End Set
        End Property

        ''' <summary>Creates a new, empty database file; an existing file is an error, as with Jet.</summary>
        Public Function Create(ConnectString As String) As Object Implements _Catalog.Create
            Dim path As String = Jet.DataSourcePath(ConnectString)
            If System.IO.File.Exists(path) Then Throw New InvalidOperationException("Database already exists: " & path)
            Using conn As SqliteConnection = Jet.OpenConnection(path, failIfMissing:=False)
                ' Writing the user version makes the file a complete (empty) SQLite database at once.
                Jet.Execute(conn, "PRAGMA user_version=0")
            End Using
            Dim c As New ADODB.Connection()
            c.Open(ConnectString)
            _connection = c
            Return c
        End Function

        Public ReadOnly Property Tables As Tables Implements _Catalog.Tables
            Get
                Return _tables
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If _connection Is Nothing Then Throw New InvalidOperationException("The catalog has no active connection.")
                Return _connection.Sqlite
            End Get
        End Property
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class

    ''' <summary>The tables in the catalog's file, read afresh on each use.</summary>
    Public Class Tables
        Implements IEnumerable

        Private ReadOnly _catalog As Catalog

        Friend Sub New(catalog As Catalog)
            _catalog = catalog
        End Sub

        Private Function Load() As List(Of Table)
            Dim list As New List(Of Table)
            ' Only user tables and views are listed in this stub; ADOX on Jet also lists the MSys
            ' system tables, with Type "SYSTEM TABLE" or "ACCESS TABLE".
            For Each t As KeyValuePair(Of String, String) In Jet.TableList(_catalog.Sqlite)
                list.Add(Table.FromFile(_catalog, t.Key, t.Value))
            Next
            Return list
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Load().Count
            End Get
        End Property

        ''' <summary>By name (as Jet, not case-sensitive) or by position.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Table
            Get
                Dim list As List(Of Table) = Load()
                If TypeOf Index Is String Then
                    For Each t As Table In list
                        If String.Equals(t.Name, DirectCast(Index, String), StringComparison.OrdinalIgnoreCase) Then Return t
                    Next
                    Throw New ArgumentException("Item cannot be found in the collection: " & DirectCast(Index, String))
                End If
                Return list(Convert.ToInt32(Index))
            End Get
        End Property

        ''' <summary>Creates the table in the file, then any indexes appended to it beforehand.</summary>
        Public Sub Append(Item As Object)
            Dim table As Table = DirectCast(Item, Table)
            Dim defs As New List(Of String)
            For Each c As Column In table.Columns
                defs.Add(c.Definition())
            Next
            Jet.Execute(_catalog.Sqlite, "CREATE TABLE " & Jet.QuoteName(table.Name) & " (" & String.Join(", ", defs) & ")")
            table.ParentCatalog = _catalog
            table.InFile = True
            For Each idx As Index In table.Indexes
                table.CreateIndex(idx)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Load().GetEnumerator()
        End Function
    End Class

    Public Class Table
        Private ReadOnly _columns As Columns
        Private ReadOnly _indexes As Indexes
        Private _type As String = "TABLE"

        Public Sub New()
            _columns = New Columns(Me)
            _indexes = New Indexes(Me)
        End Sub

        Friend Shared Function FromFile(catalog As Catalog, name As String, type As String) As Table
            Dim t As New Table()
            t.Name = name
            t._type = type
            t.ParentCatalog = catalog
            Using cmd As SqliteCommand = catalog.Sqlite.CreateCommand()
                cmd.CommandText = "PRAGMA table_info(" & Jet.QuoteName(name) & ")"
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        t._columns.AddLoaded(Column.FromFile(r.GetString(1), If(r.IsDBNull(2), "", r.GetString(2)),
                                                             Convert.ToInt64(r.GetValue(3)) <> 0, Convert.ToInt64(r.GetValue(5)) <> 0))
                    End While
                End Using
            End Using
            ' A table read back from the file has an empty Indexes collection here, while ADOX
            ' reports the indexes the file holds; its columns get type, size and attributes only
            ' from the declared SQLite type.
            t.InFile = True
            Return t
        End Function

        ''' <summary>
        ''' Setting Name only changes this object in this stub; in ADOX, renaming a table that is
        ''' already in the catalog renames it in the file.
        ''' </summary>
        Public Property Name As String = ""
        Public Property ParentCatalog As Catalog

        ''' <summary>"TABLE" for a user table, "VIEW" for a view.</summary>
        Public ReadOnly Property Type As String
            Get
                Return _type
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Indexes As Indexes
            Get
                Return _indexes
            End Get
        End Property

        ''' <summary>True once the table exists in the catalog's file: appends then go to the file.</summary>
        Friend InFile As Boolean

        ''' <summary>
        ''' SQLite index names are global to a file, so the table name is put in front of Jet's
        ''' (Index01 in every table becomes kweek_Index01, duiven_Index01, ...).
        ''' </summary>
        Friend Sub CreateIndex(idx As Index)
            Dim cols As New List(Of String)
            For Each c As Column In idx.Columns
                cols.Add(Jet.QuoteName(c.Name))
            Next
            ' PrimaryKey only makes a unique index here, and Clustered and IndexNulls are ignored;
            ' a Jet primary key also refuses Null in its columns, which this index does not.
            Dim unique As String = If(idx.Unique OrElse idx.PrimaryKey, "UNIQUE ", "")
            Jet.Execute(ParentCatalog.Sqlite, "CREATE " & unique & "INDEX " & Jet.QuoteName(Name & "_" & idx.Name) &
                        " ON " & Jet.QuoteName(Name) & " (" & String.Join(", ", cols) & ")")
        End Sub

        Friend Sub AddColumnToFile(c As Column)
            Jet.Execute(ParentCatalog.Sqlite, "ALTER TABLE " & Jet.QuoteName(Name) & " ADD COLUMN " & c.Definition())
        End Sub
    End Class

    ''' <summary>The columns of a table or of an index.</summary>
    Public Class Columns
        Implements IEnumerable

        Private ReadOnly _list As New List(Of Column)
        Private ReadOnly _table As Table

        Friend Sub New(table As Table)
            _table = table
        End Sub

        Friend Sub New()
        End Sub

        Friend Sub AddLoaded(c As Column)
            _list.Add(c)
        End Sub

        ''' <summary>Item is a Column or a column name; for a table already in the file, the column is added to it.</summary>
        Public Sub Append(Item As Object, Optional Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional DefinedSize As Integer = 0)
            Dim c As Column
            If TypeOf Item Is Column Then
                c = DirectCast(Item, Column)
            Else
                c = New Column()
                c.Name = CStr(Item)
                c.Type = Type
                c.DefinedSize = DefinedSize
            End If
            If _table IsNot Nothing AndAlso _table.InFile Then _table.AddColumnToFile(c)
            _list.Add(c)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Column
            Get
                If TypeOf Index Is String Then
                    For Each c As Column In _list
                        If String.Equals(c.Name, DirectCast(Index, String), StringComparison.OrdinalIgnoreCase) Then Return c
                    Next
                    Throw New ArgumentException("Item cannot be found in the collection: " & DirectCast(Index, String))
                End If
                Return _list(Convert.ToInt32(Index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class [Property]
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public Property Value As Object
    End Class

    ''' <summary>Provider properties of a column, such as "AutoIncrement"; made on first use.</summary>
    Public Class Properties
        Implements IEnumerable

        Private ReadOnly _list As New List(Of [Property])

        Default Public ReadOnly Property Item(Index As Object) As [Property]
            Get
                If TypeOf Index Is String Then
                    For Each p As [Property] In _list
                        If String.Equals(p.Name, DirectCast(Index, String), StringComparison.OrdinalIgnoreCase) Then Return p
                    Next
                    ' An unknown name makes a new property here, while ADOX raises an error for a
                    ' name the provider does not have.
                    Dim n As New [Property](DirectCast(Index, String))
                    _list.Add(n)
                    Return n
                End If
                Return _list(Convert.ToInt32(Index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Column
        Public Property Name As String = ""
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize As Integer
        Public Property Attributes As ColumnAttributesEnum
        Public ReadOnly Property Properties As New Properties

        Friend Shared Function FromFile(name As String, declared As String, notNull As Boolean, key As Boolean) As Column
            Dim c As New Column()
            c.Name = name
            Dim d As String = declared.ToUpperInvariant()
            ' Any declared type not matched below, such as BLOB or CHAR, reads back as
            ' adLongVarWChar here, where Jet would report the binary or fixed-length type.
            If d.StartsWith("INTEGER") Then
                c.Type = DataTypeEnum.adInteger
            ElseIf d.StartsWith("BIT") Then
                c.Type = DataTypeEnum.adBoolean
            ElseIf d.StartsWith("DATETIME") Then
                c.Type = DataTypeEnum.adDate
            ElseIf d.StartsWith("VARCHAR") Then
                c.Type = DataTypeEnum.adVarWChar
                Dim open As Integer = d.IndexOf("("c)
                Dim close As Integer = d.IndexOf(")"c)
                If open > 0 AndAlso close > open Then
                    Integer.TryParse(d.Substring(open + 1, close - open - 1).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, c.DefinedSize)
                End If
            Else
                c.Type = DataTypeEnum.adLongVarWChar
            End If
            If Not notNull AndAlso Not key Then c.Attributes = ColumnAttributesEnum.adColNullable
            If key AndAlso c.Type = DataTypeEnum.adInteger Then c.Properties("AutoIncrement").Value = True
            Return c
        End Function

        Private ReadOnly Property IsAutoIncrement As Boolean
            Get
                Dim v As Object = Properties("AutoIncrement").Value
                Return v IsNot Nothing AndAlso Convert.ToBoolean(v, CultureInfo.InvariantCulture)
            End Get
        End Property

        ''' <summary>
        ''' The SQLite column definition. Text is VARCHAR(n)/TEXT with the JET collation (never MEMO:
        ''' SQLite would give it numeric affinity); Yes/No is BIT NOT NULL DEFAULT 0; an AutoIncrement
        ''' column is the table's INTEGER PRIMARY KEY AUTOINCREMENT. Without adColNullable a column is
        ''' required, as ADOX makes it on Jet.
        ''' </summary>
        Friend Function Definition() As String
            Dim def As String = Jet.QuoteName(Name) & " "
            If IsAutoIncrement Then Return def & "INTEGER PRIMARY KEY AUTOINCREMENT"
            Select Case Type
                Case DataTypeEnum.adBoolean
                    Return def & "BIT NOT NULL DEFAULT 0"
                Case DataTypeEnum.adInteger
                    def &= "INTEGER"
                Case DataTypeEnum.adDate
                    def &= "DATETIME"
                Case DataTypeEnum.adVarWChar
                    def &= "VARCHAR(" & If(DefinedSize > 0, DefinedSize, 255).ToString(CultureInfo.InvariantCulture) & ") COLLATE JET"
                Case DataTypeEnum.adLongVarWChar
                    def &= "TEXT COLLATE JET"
                Case Else
                    ' Only the five types in DataTypeEnum are supported in this stub; ADOX on Jet
                    ' also creates numeric, currency, binary and other column types.
                    Throw New NotSupportedException("Column type " & Type.ToString())
            End Select
            If (Attributes And ColumnAttributesEnum.adColNullable) = 0 Then def &= " NOT NULL"
            Return def
        End Function
    End Class

    Public Class Index
        Public Property Name As String = ""
        Public Property PrimaryKey As Boolean
        Public Property Unique As Boolean
        Public Property Clustered As Boolean
        Public Property IndexNulls As AllowNullsEnum
        Public ReadOnly Property Columns As New Columns()
    End Class

    Public Class Indexes
        Implements IEnumerable

        Private ReadOnly _list As New List(Of Index)
        Private ReadOnly _table As Table

        Friend Sub New(table As Table)
            _table = table
        End Sub

        ''' <summary>On a table already in the file the index is created at once.</summary>
        Public Sub Append(Item As Object, Optional Columns As Object = Nothing)
            Dim idx As Index
            If TypeOf Item Is Index Then
                idx = DirectCast(Item, Index)
            Else
                idx = New Index()
                idx.Name = CStr(Item)
                If Columns IsNot Nothing Then idx.Columns.Append(CStr(Columns))
            End If
            If _table.InFile Then _table.CreateIndex(idx)
            _list.Add(idx)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>Declared by the program (a field never used); a type only.</summary>
    Public Class Key
        Public Property Name As String = ""
    End Class

End Namespace
