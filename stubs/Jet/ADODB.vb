' Stand-in for ADODB (Microsoft ActiveX Data Objects 2.x) on the Jet 4.0 provider: Connection and
' an add-only Recordset over a .mdb file that is a SQLite database here (see JetSqlite.vb).
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports Mono.Data.Sqlite
Imports JetSqlite

Namespace ADODB

    Public Enum ConnectModeEnum
        adModeUnknown = 0
        adModeReadWrite = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockOptimistic = 3
    End Enum

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdTable = 2
        adCmdTableDirect = 512
    End Enum

    Public Class Connection
        Private _sqlite As SqliteConnection

        Public Property Mode As ConnectModeEnum = ConnectModeEnum.adModeUnknown
        Public Property ConnectionString As String = ""

        ''' <summary>Opens the file named by Data Source; a missing file fails, as with Jet.</summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "",
                        Optional Password As String = "", Optional Options As Integer = -1)
            ' UserID, Password and Options are ignored in this stub, which takes only the Data
            ' Source from the connection string, while ADO hands all of them to the provider.
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            If _sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            _sqlite = Jet.OpenConnection(Me.ConnectionString)
        End Sub

        Public Sub Close()
            If _sqlite IsNot Nothing Then
                _sqlite.Dispose()
                _sqlite = Nothing
            End If
        End Sub

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If _sqlite Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
                Return _sqlite
            End Get
        End Property
    End Class

    Public Class Field
        Private _value As Object

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                Changed = True
            End Set
        End Property

        Friend Changed As Boolean

        Friend Sub Clear()
            _value = Nothing
            Changed = False
        End Sub
    End Class

    Public Class Fields
        Implements IEnumerable

        Private ReadOnly _list As New List(Of Field)

        Friend Sub Add(f As Field)
            _list.Add(f)
        End Sub

        Friend Sub Clear()
            _list.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        ''' <summary>By position (0-based) or by name (case-insensitive).</summary>
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each f As Field In _list
                        If String.Equals(f.Name, DirectCast(Index, String), StringComparison.OrdinalIgnoreCase) Then Return f
                    Next
                    Throw New ArgumentException("Item cannot be found in the collection: " & DirectCast(Index, String))
                End If
                Dim n As Integer = Convert.ToInt32(Index)
                If n < 0 OrElse n >= _list.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index))
                Return _list(n)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' A table opened for adding rows: AddNew, set Fields, Update writes one INSERT at once (no
    ''' transaction), as Jet does for an optimistic keyset cursor.
    ''' </summary>
    Public Class Recordset
        Private _conn As Connection
        Private _ownConnection As Boolean
        Private _table As String
        Private _adding As Boolean

        Public ReadOnly Property Fields As New Fields

        Public Sub Open(Source As Object, ActiveConnection As Object,
                        Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified,
                        Optional Options As Integer = -1)
            ' CursorType, LockType and Options are ignored here, so AddNew and Update work
            ' whatever is passed, while ADO's defaults (a forward-only, read-only cursor) refuse
            ' AddNew.
            If TypeOf ActiveConnection Is Connection Then
                _conn = DirectCast(ActiveConnection, Connection)
                _ownConnection = False
            Else
                _conn = New Connection()
                _conn.Open(CStr(ActiveConnection))
                _ownConnection = True
            End If

            ' Source must be a table name in this stub; ADO also accepts SQL text or a Command,
            ' which here fails as a table that does not exist.
            Dim name As String = CStr(Source).Trim()
            _table = Nothing
            For Each t As KeyValuePair(Of String, String) In Jet.TableList(_conn.Sqlite)
                If String.Equals(t.Key, name, StringComparison.OrdinalIgnoreCase) Then _table = t.Key
            Next
            If _table Is Nothing Then Throw New ArgumentException("The table '" & name & "' does not exist.")

            Fields.Clear()
            Using cmd As SqliteCommand = _conn.Sqlite.CreateCommand()
                cmd.CommandText = "PRAGMA table_info(" & Jet.QuoteName(_table) & ")"
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Fields.Add(New Field(r.GetString(1)))
                    End While
                End Using
            End Using
            _adding = False
        End Sub

        Public Sub AddNew()
            If _table Is Nothing Then Throw New InvalidOperationException("The recordset is closed.")
            ' A second AddNew throws away the row still pending here, while ADO first saves it as
            ' if Update had been called.
            For Each f As Field In Fields
                f.Clear()
            Next
            _adding = True
        End Sub

        ''' <summary>Inserts the new row with the fields that were given a value.</summary>
        Public Sub Update()
            ' Update without a pending AddNew does nothing here, while ADO also writes the edits
            ' made to the current row.
            If Not _adding Then Return
            Dim names As New List(Of String)
            Dim marks As New List(Of String)
            Using cmd As SqliteCommand = _conn.Sqlite.CreateCommand()
                For Each f As Field In Fields
                    If f.Changed Then
                        Dim p As String = Jet.ParameterName(names.Count)
                        names.Add(Jet.QuoteName(f.Name))
                        marks.Add(p)
                        cmd.Parameters.Add(New SqliteParameter(p, If(f.Value, DBNull.Value)))
                    End If
                Next
                If names.Count = 0 Then
                    cmd.CommandText = "INSERT INTO " & Jet.QuoteName(_table) & " DEFAULT VALUES"
                Else
                    cmd.CommandText = "INSERT INTO " & Jet.QuoteName(_table) & " (" & String.Join(",", names) &
                                      ") VALUES (" & String.Join(",", marks) & ")"
                End If
                cmd.ExecuteNonQuery()
            End Using
            _adding = False
        End Sub

        Public Sub Close()
            If _ownConnection AndAlso _conn IsNot Nothing Then _conn.Close()
            _conn = Nothing
            _table = Nothing
            _adding = False
            Fields.Clear()
        End Sub
    End Class

End Namespace
