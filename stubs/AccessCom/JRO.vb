' Stand-in for JRO.JetEngine (Jet Replication Objects, COM) over the SQLite file that stands for an Access file (see
' AccessFile.vb): compacting writes a separate, compacted copy of the file.
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine

        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim destination = AccessFile.DataSource(Destconnection)
            If IO.File.Exists(destination) Then Throw New IO.IOException("Database '" & destination & "' already exists.")
            Using connection = AccessFile.Connect(AccessFile.DataSource(SourceConnection))
                Using command As New SqliteCommand("VACUUM INTO @file", connection)
                    command.Parameters.Add(New SqliteParameter("@file", destination))
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace
