' Stand-in for the Access database engine under ADODB / ADOX / JRO: the ".accdb" file named in an Access connection
' string is a SQLite database, opened through Mono.Data.Sqlite. The database password is accepted and not enforced.
Imports Mono.Data.Sqlite

Friend Module AccessFile

    ' The file that "Data Source=" names; SQLite's native code needs "/".
    Function DataSource(connectionString As String) As String
        For Each part In connectionString.Split(";"c)
            Dim i = part.IndexOf("="c)
            If i > 0 AndAlso part.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                Return part.Substring(i + 1).Trim().Replace("\"c, "/"c)
            End If
        Next
        Throw New ArgumentException("No Data Source in the connection string.")
    End Function

    ' An open connection to an existing file (Access does not create a file on opening it).
    Function Connect(path As String) As SqliteConnection
        Dim connection As New SqliteConnection(New SqliteConnectionStringBuilder() With {.DataSource = path, .FailIfMissing = True}.ConnectionString)
        connection.Open()
        Return connection
    End Function

    Sub Execute(connection As SqliteConnection, sql As String)
        Using command As New SqliteCommand(sql, connection)
            command.ExecuteNonQuery()
        End Using
    End Sub

End Module
