' Stand-in for System.Data.OleDb's data adapter and command builder over SQLite (see OleDbConnection.vb): Fill reads
' through a SqliteDataAdapter, and Update writes the changed rows with the commands a SqliteCommandBuilder makes.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbDataAdapter
        Friend ReadOnly Inner As New SqliteDataAdapter()
        Friend Builder As SqliteCommandBuilder
        Public Property SelectCommand As OleDbCommand
        ' Kept as set: the rows are written with the commands of the command builder.
        Public Property UpdateCommand As OleDbCommand
        Public Property AcceptChangesDuringUpdate As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Inner.SelectCommand = SelectCommand.ToSqlite()
            If Builder IsNot Nothing Then Builder.RefreshSchema()
            Return Inner.Fill(dataSet, srcTable)
        End Function

        Public Function Update(dataSet As DataSet, srcTable As String) As Integer
            If Inner.SelectCommand Is Nothing Then Inner.SelectCommand = SelectCommand.ToSqlite()
            Inner.AcceptChangesDuringUpdate = AcceptChangesDuringUpdate
            Return Inner.Update(dataSet, srcTable)
        End Function
    End Class

    Friend Class OleDbCommandBuilder
        Private ReadOnly adapter As OleDbDataAdapter

        Public Sub New(adapter As OleDbDataAdapter)
            Me.adapter = adapter
            If adapter.Builder Is Nothing Then adapter.Builder = New SqliteCommandBuilder(adapter.Inner)
        End Sub

        Public Function GetUpdateCommand() As OleDbCommand
            If adapter.Inner.SelectCommand Is Nothing Then adapter.Inner.SelectCommand = adapter.SelectCommand.ToSqlite()
            Return New OleDbCommand(adapter.Builder.GetUpdateCommand().CommandText, adapter.SelectCommand.Connection)
        End Function
    End Class

End Namespace
