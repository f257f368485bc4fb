Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>A project database made from db/project.sql in a folder of its own under the temp folder.</summary>
Friend NotInheritable Class ProjectDatabase
    Public ReadOnly Name As String
    ''' <summary>
    ''' Each instance gets a fresh random folder, so the two databases one test makes ("Current" and
    ''' "Job") never share a file.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New(name As String)
        Me.Name = name
        Directory.CreateDirectory(Folder)
        ' The schema script comes from the test output folder and runs as one command, so every
        ' instance starts from the same current schema.
        Run(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "project.sql")))
    End Sub

    Public ReadOnly Property FilePath As String
        Get
            Return Path.Combine(Folder, Name & ".accdb")
        End Get
    End Property

    Public Sub Run(sql As String)
        ' Every call opens and disposes its own connection, so no connection stays open on the
        ' file while the code under test works on it.
        Using connection As New SqliteConnection("Data Source=" & FilePath), command As New SqliteCommand(sql, connection)
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows that a query returns, one line of text each.</summary>
    Public Function Query(sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & FilePath), command As New SqliteCommand(sql, connection)
            connection.Open()
            Using reader = command.ExecuteReader()
                While reader.Read()
                    ' A row's values joined by "|": cable W1 with diameter 12.5 gives "W1|12.5"; a
                    ' NULL reads as DBNull, whose text is empty, so it would give "W1|".
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetValue(i).ToString())))
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>Every table's columns (type, not null, default, key) and every index, sorted.</summary>
    Public Function Schema() As List(Of String)
        ' The first half gives one row per column (table|column|type|notnull|default|pk), the
        ' second one row per index (table|index|unique plus three blanks); sorting by table and
        ' name lets two databases compare row for row.
        Return Query("SELECT m.name, p.name, p.type, p.""notnull"", p.dflt_value, p.pk FROM sqlite_master m JOIN pragma_table_info(m.name) p " &
                     "WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%' UNION ALL " &
                     "SELECT m.tbl_name, m.name, i.""unique"", '', '', '' FROM sqlite_master m JOIN pragma_index_list(m.tbl_name) i ON i.name = m.name " &
                     "WHERE m.type = 'index' ORDER BY 1, 2")
    End Function
End Class
