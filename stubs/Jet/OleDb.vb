' Stand-in for System.Data.OleDb with the Jet 4.0 provider (Microsoft.Jet.OLEDB.4.0): a .mdb file is
' a SQLite database here, reached through Mono.Data.Sqlite and the helper JetSqlite.Jet in Jet.dll,
' which also rewrites the Jet SQL. This file is compiled into the program itself: a type declared in
' the project wins over the framework's System.Data.OleDb type of the same name, so the program's
' Imports System.Data.OleDb lines stay as they are. Parameters are positional, as in OleDb.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        [Date] = 7
        [Boolean] = 11
        [Decimal] = 14
        Numeric = 131
        LongVarChar = 201
        LongVarBinary = 205
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly _sqlite As SqliteConnection

        ''' <summary>A Jet connection string; Data Source names the file (a missing file fails on Open).</summary>
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
            _sqlite = JetSqlite.Jet.NewConnection(connectionString)
        End Sub

        Public ReadOnly Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return _sqlite.State
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return _sqlite
            End Get
        End Property

        Public Sub Open()
            JetSqlite.Jet.OpenConnection(_sqlite)
        End Sub

        Public Sub Close()
            _sqlite.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(_sqlite.BeginTransaction())
        End Function

        ''' <summary>
        ''' Only the "Tables" collection: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE ("TABLE"
        ''' or "VIEW"). Restrictions: catalog, schema, table name, table type (Nothing = any).
        ''' </summary>
        Public Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("Schema collection " & collectionName)
            End If
            Dim name As String = Nothing
            Dim type As String = Nothing
            If restrictionValues IsNot Nothing Then
                If restrictionValues.Length > 2 Then name = restrictionValues(2)
                If restrictionValues.Length > 3 Then type = restrictionValues(3)
            End If
            Dim dt As New DataTable("Tables")
            dt.Columns.Add("TABLE_CATALOG", GetType(String))
            dt.Columns.Add("TABLE_SCHEMA", GetType(String))
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            For Each t As KeyValuePair(Of String, String) In JetSqlite.Jet.TableList(_sqlite)
                If name IsNot Nothing AndAlso Not String.Equals(t.Key, name, StringComparison.OrdinalIgnoreCase) Then Continue For
                If type IsNot Nothing AndAlso Not String.Equals(t.Value, type, StringComparison.OrdinalIgnoreCase) Then Continue For
                dt.Rows.Add(DBNull.Value, DBNull.Value, t.Key, t.Value)
            Next
            Return dt
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteTransaction

        Friend Sub New(tx As SqliteTransaction)
            Sqlite = tx
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub

        ''' <summary>A transaction neither committed nor rolled back is rolled back.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Sub New()
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Property ParameterName As String = ""
        Public Property OleDbType As OleDbType = OleDbType.LongVarChar
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of OleDbParameter)

        Public Function Add(value As OleDbParameter) As OleDbParameter
            _list.Add(value)
            Return value
        End Function

        Public Sub Clear()
            _list.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return _list(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>
        ''' Puts the Jet SQL, rewritten for SQLite, and the parameters, bound by position, into a
        ''' SQLite command (a new one, or the given one again).
        ''' </summary>
        Friend Function ToSqlite(Optional target As SqliteCommand = Nothing) As SqliteCommand
            Dim cmd As SqliteCommand = If(target, New SqliteCommand())
            Dim markers As Integer
            cmd.CommandText = JetSqlite.Jet.Translate(CommandText, markers)
            cmd.Connection = Connection.Sqlite
            cmd.Transaction = If(Transaction Is Nothing, Nothing, Transaction.Sqlite)
            cmd.Parameters.Clear()
            For i As Integer = 0 To markers - 1
                Dim value As Object = If(i < Parameters.Count, Parameters(i).Value, Nothing)
                cmd.Parameters.Add(New SqliteParameter(JetSqlite.Jet.ParameterName(i), If(value, DBNull.Value)))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly _select As OleDbCommand
        Friend ReadOnly Sqlite As SqliteDataAdapter

        Public Sub New(selectCommand As OleDbCommand)
            _select = selectCommand
            Sqlite = New SqliteDataAdapter(selectCommand.ToSqlite())
        End Sub

        Public ReadOnly Property SelectCommand As OleDbCommand
            Get
                Return _select
            End Get
        End Property

        ''' <summary>Opens and closes the connection itself when it is closed.</summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return Run(Function() Sqlite.Fill(dataSet, srcTable))
        End Function

        ''' <summary>maxRecords 0 means all rows, as in ADO.NET.</summary>
        Public Function Fill(dataSet As DataSet, startRecord As Integer, maxRecords As Integer, srcTable As String) As Integer
            Return Run(Function() Sqlite.Fill(dataSet, startRecord, maxRecords, srcTable))
        End Function

        ''' <summary>Writes the added, changed and deleted rows through the command builder's statements.</summary>
        Public Function Update(dataSet As DataSet, srcTable As String) As Integer
            Return Run(Function() Sqlite.Update(dataSet, srcTable))
        End Function

        Private Function Run(work As Func(Of Integer)) As Integer
            _select.ToSqlite(Sqlite.SelectCommand)
            Dim conn As SqliteConnection = _select.Connection.Sqlite
            Dim opened As Boolean = conn.State <> ConnectionState.Open
            If opened Then JetSqlite.Jet.OpenConnection(conn)
            Try
                Return work()
            Finally
                If opened Then conn.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Private ReadOnly _sqlite As SqliteCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            _sqlite = New SqliteCommandBuilder(adapter.Sqlite)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _sqlite.Dispose()
        End Sub
    End Class

End Namespace
