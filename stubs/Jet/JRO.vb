' Stand-in for JRO (Microsoft Jet and Replication Objects 2.6): JetEngine.CompactDatabase over a
' .mdb file that is a SQLite database here (see JetSqlite.vb). SQLite's VACUUM INTO writes the
' compacted copy.
Option Strict On
Option Explicit On

Imports Mono.Data.Sqlite
Imports JetSqlite

Namespace JRO

    Public Class JetEngine

        ''' <summary>
        ''' Writes a compacted copy of the source file to the destination file. As with Jet, the
        ''' source must exist and the destination must not.
        ''' </summary>
        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim target As String = Jet.DataSourcePath(Destconnection)
            If System.IO.File.Exists(target) Then Throw New InvalidOperationException("Database already exists: " & target)
            Using conn As SqliteConnection = Jet.OpenConnection(SourceConnection)
                Jet.Execute(conn, "VACUUM INTO " & Jet.QuoteText(target))
            End Using
        End Sub

    End Class

End Namespace
