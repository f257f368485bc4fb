' Stand-in for the Access OLE DB provider (Microsoft.ACE.OLEDB.12.0) behind System.Data.OleDb: an ".accdb" file is a
' SQLite database here, reached through Mono.Data.Sqlite. The database password is accepted and not enforced.
' The classes are Friend: each project that uses them compiles this source (a type in source wins over the one in
' System.Data.dll), and no two assemblies export them.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Sqlite As SqliteConnection
        ' Other files reached by this connection (ATTACH), by path.
        Friend ReadOnly Attached As New Dictionary(Of String, String)

        Public Sub New(connectionString As String)
            AccessSql.Register()
            Sqlite = New SqliteConnection(AccessSql.SqliteConnectionString(connectionString))
            AddHandler Sqlite.StateChange, Sub(s, e) If e.CurrentState = ConnectionState.Closed Then Attached.Clear()
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me)
        End Function

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function
    End Class

    Friend Class OleDbTransaction
        Private ReadOnly connection As OleDbConnection
        Private sqliteTransaction As SqliteTransaction

        Friend Sub New(connection As OleDbConnection)
            Me.connection = connection
        End Sub

        ' SQLite cannot ATTACH a file inside a transaction, so the transaction begins with its first command, after
        ' the files that command names are attached.
        Friend Function Begin() As SqliteTransaction
            If sqliteTransaction Is Nothing Then sqliteTransaction = connection.Sqlite.BeginTransaction()
            Return sqliteTransaction
        End Function

        Public Sub Commit()
            If sqliteTransaction IsNot Nothing Then sqliteTransaction.Commit()
        End Sub

        Public Sub Rollback()
            If sqliteTransaction IsNot Nothing Then sqliteTransaction.Rollback()
        End Sub
    End Class

End Namespace
