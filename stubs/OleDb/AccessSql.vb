' Stand-in for the Access (ACE) SQL engine behind System.Data.OleDb: translates, at run time, the Access SQL that the
' program sends into SQLite SQL that does the same work (see OleDbConnection.vb).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class AccessSql
        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        ' An operand of "\": a [name], [table].[name], a name, a number or a bracketed expression.
        Private Const Operand As String = "(\[[^\]]+\](?:\.\[[^\]]+\])?|[\w.]+|\([^()]*\))"
        Private Shared registered As Boolean

        Private Sub New()
        End Sub

        ' Access's integer division a \ b: both operands are rounded to whole numbers first.
        <SqliteFunction(Name:="ACCESS_IDIV", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class IntegerDivision
            Inherits SqliteFunction

            Public Overrides Function Invoke(args() As Object) As Object
                If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
                Return CLng(args(0)) \ CLng(args(1))
            End Function
        End Class

        Friend Shared Sub Register()
            If registered Then Return
            SqliteFunction.RegisterFunction(GetType(IntegerDivision))
            registered = True
        End Sub

        ' The file that "Data Source=" names in an Access connection string (|DataDirectory| is the program's
        ' data folder, as in ADO.NET); SQLite's native code needs "/".
        Friend Shared Function DataSource(connectionString As String) As String
            For Each part In If(connectionString, "").Split(";"c)
                Dim i = part.IndexOf("="c)
                If i > 0 AndAlso part.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim dataDir = If(TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String), AppDomain.CurrentDomain.BaseDirectory)
                    Return part.Substring(i + 1).Trim().Replace("|DataDirectory|", dataDir.TrimEnd("/"c, "\"c)).Replace("\"c, "/"c)
                End If
            Next
            Return ""
        End Function

        Friend Shared Function SqliteConnectionString(connectionString As String) As String
            Return New SqliteConnectionStringBuilder() With {.DataSource = DataSource(connectionString), .FailIfMissing = True}.ConnectionString
        End Function

        ' The SQLite statements that do the work of one Access statement. Files named in it are attached to the
        ' connection.
        Friend Shared Function Translate(sql As String, connection As OleDbConnection) As List(Of String)
            ' Quoted literals are set aside, so that nothing below changes their text.
            Dim literals As New List(Of String)
            Dim s = Regex.Replace(sql.Trim().TrimEnd(";"c, " "c, ChrW(13), ChrW(10), ChrW(9)), "'(?:[^']|'')*'",
                                  Function(m)
                                      literals.Add(m.Value)
                                      Return ChrW(1) & (literals.Count - 1) & ChrW(1)
                                  End Function)
            ' #date# (read month first, as Access does, else day first)
            s = Regex.Replace(s, "#([^#]+)#", Function(m) DateLiteral(m.Groups(1).Value, m.Value))
            ' [path;pwd=...].T and INSERT INTO T IN 'path': a table of another file
            s = Regex.Replace(s, "\[([^\]]*[\\/;:][^\]]*)\]\.", Function(m) Attach(connection, m.Groups(1).Value.Split(";"c)(0)) & ".")
            s = Regex.Replace(s, "^(INSERT\s+INTO\s+)(\[?\w+\]?)\s+IN\s+\x01(\d+)\x01",
                              Function(m) m.Groups(1).Value & Attach(connection, Unquote(literals(CInt(m.Groups(3).Value)))) & "." & m.Groups(2).Value, Opt)
            ' [TABLE.COLUMN] and [TABLE]![COLUMN]
            s = Regex.Replace(s, "\[([^\[\].]+)\.([^\[\].]+)\]", "[$1].[$2]")
            s = Regex.Replace(s, "([\]\w])!([\[\w])", "$1.$2")
            ' a \ b
            s = Regex.Replace(s, Operand & "\s*\\\s*" & Operand, "ACCESS_IDIV($1, $2)")
            ' UPDATE T SET T.c = ...
            Dim u = Regex.Match(s, "^UPDATE\s+\[?(\w+)\]?\s+SET\s", Opt)
            If u.Success Then s = Regex.Replace(s, "(\bSET\s+|,\s*)\[?" & u.Groups(1).Value & "\]?\.(?=\[?\w+\]?\s*=)", "$1", Opt)
            ' DELETE * FROM T, DELETE T.* FROM T ..., DELETE T.c, U.* FROM T JOIN U ...
            Dim d = Regex.Match(s, "^DELETE\s+(.*?)\s*\bFROM\s+(.*?)(\s+WHERE\s.*)?$", Opt)
            If d.Success AndAlso d.Groups(1).Value <> "" Then
                If Regex.IsMatch(d.Groups(2).Value, "\bJOIN\b", Opt) Then
                    Dim target = Regex.Match(d.Groups(1).Value, "(\[?\w+\]?)\.\*").Groups(1).Value
                    s = "DELETE FROM " & target & " WHERE rowid IN (SELECT " & target & ".rowid FROM " & d.Groups(2).Value & d.Groups(3).Value & ")"
                Else
                    s = "DELETE FROM " & d.Groups(2).Value & d.Groups(3).Value
                End If
            End If

            Dim statements As New List(Of String)
            ' ALTER TABLE T ADD COLUMN a TYPE, b TYPE ... / ALTER TABLE T ALTER COLUMN a TYPE
            Dim a = Regex.Match(s, "^ALTER\s+TABLE\s+(\S+)\s+(ADD|ALTER)\s+COLUMN\s+(.*)$", Opt)
            If a.Success AndAlso a.Groups(2).Value.ToUpperInvariant() = "ADD" Then
                For Each definition In a.Groups(3).Value.Split(","c)
                    statements.Add("ALTER TABLE " & a.Groups(1).Value & " ADD COLUMN " & ColumnDefinition(definition))
                Next
            ElseIf a.Success Then
                statements.AddRange(AlterColumn(connection, a.Groups(1).Value.Trim("["c, "]"c), ColumnDefinition(a.Groups(3).Value)))
            Else
                statements.Add(s)
            End If
            For i = 0 To statements.Count - 1
                statements(i) = Regex.Replace(statements(i), "\x01(\d+)\x01", Function(m) literals(CInt(m.Groups(1).Value)))
            Next
            Return statements
        End Function

        Private Shared Function DateLiteral(text As String, original As String) As String
            Dim value As Date
            Dim formats = {"M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "yyyy-M-d", "yyyy-M-d H:mm:ss", "yyyy-M-d H:mm"}
            If Not Date.TryParseExact(text.Trim(), formats, CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then Return original
            ' the text form in which Mono.Data.Sqlite stores dates
            Return "'" & value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

        Private Shared Function Unquote(literal As String) As String
            Return literal.Substring(1, literal.Length - 2).Replace("''", "'")
        End Function

        ' The schema name under which the file is attached to the connection.
        Private Shared Function Attach(connection As OleDbConnection, path As String) As String
            path = path.Trim().Replace("\"c, "/"c)
            Dim name As String = Nothing
            If connection.Attached.TryGetValue(path, name) Then Return name
            ' ATTACH would make an empty file: Access fails on a file that is not there.
            If Not Global.System.IO.File.Exists(path) Then Throw New Global.System.IO.FileNotFoundException("Could not find file '" & path & "'.", path)
            name = "ext" & connection.Attached.Count
            Using command As New SqliteCommand("ATTACH DATABASE @path AS " & name, connection.Sqlite)
                command.Parameters.Add(New SqliteParameter("@path", path))
                command.ExecuteNonQuery()
            End Using
            connection.Attached(path) = name
            Return name
        End Function

        ' "NAME TYPE[(n)] [NULL|NOT NULL]" with Access types, in SQLite's terms: text is compared without regard to
        ' case, as in Access; MEMO keeps text affinity; a NOT NULL column added to a table holding rows needs a default.
        Private Shared Function ColumnDefinition(definition As String) As String
            Dim m = Regex.Match(definition.Trim(), "^(\S+)\s+(\w+)\s*(\(\s*\d+\s*\))?\s*(NOT\s+NULL|NULL)?$", Opt)
            If Not m.Success Then Return definition
            Dim type = m.Groups(2).Value.ToUpperInvariant()
            Dim empty = "0"
            Select Case type
                Case "TEXT", "VARCHAR", "CHAR"
                    type = "TEXT" & m.Groups(3).Value & " COLLATE NOCASE"
                    empty = "''"
                Case "MEMO", "LONGTEXT"
                    type = "LONGTEXT COLLATE NOCASE"
                    empty = "''"
                Case "NUMBER", "DOUBLE", "FLOAT"
                    type = "DOUBLE"
                Case "DATE", "DATETIME"
                    type = "DATETIME"
                    empty = "'1899-12-30 00:00:00'"
                Case "LONG", "INTEGER"
                    type = "INTEGER"
                Case "BIT", "YESNO"
                    ' a Yes/No field is never Null in Access: Null stores No
                    Return m.Groups(1).Value & " " & type & " NOT NULL ON CONFLICT REPLACE DEFAULT 0"
            End Select
            Dim notNull = m.Groups(4).Value.ToUpperInvariant().StartsWith("NOT")
            Return m.Groups(1).Value & " " & type & If(notNull, " NOT NULL DEFAULT " & empty, "")
        End Function

        ' SQLite cannot change a column's type in place: the table is made again with the new definition.
        Private Shared Function AlterColumn(connection As OleDbConnection, table As String, definition As String) As List(Of String)
            Dim statements As New List(Of String)
            Dim indexes As New List(Of String)
            Using command As New SqliteCommand("SELECT type, sql FROM sqlite_master WHERE tbl_name = @t COLLATE NOCASE AND sql IS NOT NULL ORDER BY type DESC", connection.Sqlite)
                command.Parameters.Add(New SqliteParameter("@t", table))
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        If reader.GetString(0) = "table" Then statements.Add(reader.GetString(1)) Else indexes.Add(reader.GetString(1))
                    End While
                End Using
            End Using
            If statements.Count = 0 Then Throw New InvalidOperationException("Table '" & table & "' not found.")
            Dim column = Regex.Escape(definition.Split(" "c)(0).Trim("["c, "]"c))
            Dim create = Regex.Replace(statements(0), "(?<=[(,]\s*)(\[" & column & "\]|""" & column & """|" & column & ")\s+[^,]*?(?=\s*,|\s*\)\s*$)", definition.Replace("$", "$$"), Opt)
            If create = statements(0) Then Throw New InvalidOperationException("Column '" & column & "' not found in table '" & table & "'.")
            statements(0) = Regex.Replace(create, "^CREATE\s+TABLE\s+(""[^""]+""|\[[^\]]+\]|\S+?)\s*\(", "CREATE TABLE [" & table & "_ALTER] (", Opt)
            statements.Add("INSERT INTO [" & table & "_ALTER] SELECT * FROM [" & table & "]")
            statements.Add("DROP TABLE [" & table & "]")
            statements.Add("ALTER TABLE [" & table & "_ALTER] RENAME TO [" & table & "]")
            statements.AddRange(indexes)
            Return statements
        End Function
    End Class

End Namespace
