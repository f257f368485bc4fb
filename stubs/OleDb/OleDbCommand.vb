' Stand-in for System.Data.OleDb's command and parameters over SQLite (see OleDbConnection.vb): the Access SQL text
' is translated when it runs; parameters are bound by position, as OLE DB does, whatever their names.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Each run makes and disposes its own SQLite command, so there is nothing to release.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim statements = AccessSql.Translate(CommandText, Connection)
            Dim own = Transaction Is Nothing AndAlso statements.Count > 1
            Dim tx = If(Transaction IsNot Nothing, Transaction.Begin(), If(own, Connection.Sqlite.BeginTransaction(), Nothing))
            Try
                Dim count = 0
                For Each statement In statements
                    Using command As New SqliteCommand(statement, Connection.Sqlite, tx)
                        ' When one Access statement becomes several SQLite statements, none of
                        ' them gets the parameters, while OLE DB binds them to the one statement
                        ' it runs.
                        If statements.Count = 1 Then BindParameters(command)
                        count += command.ExecuteNonQuery()
                    End Using
                Next
                If own Then tx.Commit()
                Return count
            Catch
                If own Then tx.Rollback()
                Throw
            End Try
        End Function

        ' The SQLite command that runs this query.
        Friend Function ToSqlite() As SqliteCommand
            Dim command As New SqliteCommand(String.Join(";", AccessSql.Translate(CommandText, Connection)), Connection.Sqlite)
            BindParameters(command)
            Return command
        End Function

        Private Sub BindParameters(command As SqliteCommand)
            For Each p In Parameters.Items
                ' A parameter left at Nothing is sent as Null here; OLE DB instead fails,
                ' reporting that the parameter has no default value.
                command.Parameters.Add(New SqliteParameter() With {.Value = If(p.Value, DBNull.Value)})
            Next
        End Sub
    End Class

    Friend Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Friend Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter() With {.ParameterName = parameterName, .Value = value}
            Items.Add(p)
            Return p
        End Function
    End Class

End Namespace
