' Stand-in for ADOX (ADO Extensions for DDL and Security, COM) over the SQLite file that stands for an Access file (see
' AccessFile.vb): the catalog lists the file's tables and columns, and appending a table creates it with its primary
' key and indexes. Text columns compare without regard to case, as in Access.
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adBoolean = 11
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Enum KeyTypeEnum
        adKeyPrimary = 1
    End Enum

    Public Class [Property]
        Public Property Value As Object
    End Class

    Public Class Properties
        Private ReadOnly items As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Unlike ADOX, where a name the collection does not hold raises an error, an unknown name
        ''' here adds a new property whose Value is Nothing, so any name can be read or set without
        ''' one being defined first.
        ''' </summary>
        Default Public ReadOnly Property Item(Name As String) As [Property]
            Get
                Dim p As [Property] = Nothing
                If Not items.TryGetValue(Name, p) Then
                    p = New [Property]()
                    items(Name) = p
                End If
                Return p
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Friend Size As Integer
        Public ReadOnly Property Properties As New Properties()

        ' The SQLite declaration of the column's type.
        Friend Function Declaration() As String
            Select Case Type
                Case DataTypeEnum.adInteger : Return "INTEGER"
                Case DataTypeEnum.adDouble : Return "DOUBLE"
                Case DataTypeEnum.adDate : Return "DATETIME"
                Case DataTypeEnum.adBoolean : Return "BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0" ' never Null in Access: Null stores No
                Case DataTypeEnum.adLongVarWChar : Return "LONGTEXT COLLATE NOCASE"
                Case Else : Return If(Size > 0, "TEXT(" & Size & ")", "TEXT") & " COLLATE NOCASE"
            End Select
        End Function

        ' The type of a column read from the file, by its declared type.
        Friend Shared Function FromDeclaration(declared As String) As DataTypeEnum
            Dim t = declared.ToUpperInvariant()
            If t.Contains("LONGTEXT") OrElse t.Contains("MEMO") Then Return DataTypeEnum.adLongVarWChar
            If t.Contains("CHAR") OrElse t.Contains("TEXT") Then Return DataTypeEnum.adVarWChar
            If t.Contains("BIT") OrElse t.Contains("YESNO") OrElse t.Contains("BOOL") Then Return DataTypeEnum.adBoolean
            If t.Contains("DATE") OrElse t.Contains("TIME") Then Return DataTypeEnum.adDate
            If t.Contains("INT") OrElse t = "COUNTER" Then Return DataTypeEnum.adInteger
            If t <> "" Then Return DataTypeEnum.adDouble
            Return DataTypeEnum.adVarWChar
        End Function
    End Class

    Public Class Columns
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of Column)

        Public Sub Append(Item As String, Optional Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional DefinedSize As Integer = 0)
            Items.Add(New Column() With {.Name = Item, .Type = Type, .Size = DefinedSize})
        End Sub

        Default Public ReadOnly Property Item(Name As String) As Column
            Get
                Dim found = Items.Find(Function(c) String.Equals(c.Name, Name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Throw New ArgumentException("Item '" & Name & "' cannot be found in the collection.")
                Return found
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Key
        Public Property Name As String
        Public Property Type As KeyTypeEnum = KeyTypeEnum.adKeyPrimary
        Public ReadOnly Property Columns As New Columns()
    End Class

    Public Class Keys
        Friend ReadOnly Items As New List(Of Key)

        Public Sub Append(Item As Key, Optional Type As KeyTypeEnum = KeyTypeEnum.adKeyPrimary)
            Item.Type = Type
            Items.Add(Item)
        End Sub
    End Class

    Public Class Index
        Public Property Name As String
        Public Property Unique As Boolean
        Public ReadOnly Property Columns As New Columns()
    End Class

    Public Class Indexes
        Friend ReadOnly Items As New List(Of Index)

        Public Sub Append(Item As Index)
            Items.Add(Item)
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Columns As New Columns()
        Public ReadOnly Property Keys As New Keys()
        Public ReadOnly Property Indexes As New Indexes()

        ' CREATE TABLE with its columns and primary key, then CREATE INDEX for each index.
        Friend Function Statements() As List(Of String)
            Dim primary = Keys.Items.Where(Function(k) k.Type = KeyTypeEnum.adKeyPrimary).SelectMany(Function(k) k.Columns.Items).Select(Function(c) c.Name).ToList()
            Dim definitions As New List(Of String)
            Dim inline = False
            For Each c In Columns.Items
                Dim definition = "[" & c.Name & "] " & c.Declaration()
                ' An AutoNumber key is SQLite's own row number.
                If c.Type = DataTypeEnum.adInteger AndAlso Equals(c.Properties("Autoincrement").Value, True) AndAlso primary.Count = 1 AndAlso primary(0) = c.Name Then
                    definition &= " PRIMARY KEY AUTOINCREMENT"
                    inline = True
                End If
                If Equals(c.Properties("Nullable").Value, False) AndAlso c.Type <> DataTypeEnum.adBoolean Then definition &= " NOT NULL"
                definitions.Add(definition)
            Next
            If primary.Count > 0 AndAlso Not inline Then definitions.Add("PRIMARY KEY ([" & String.Join("], [", primary) & "])")
            Dim result As New List(Of String) From {"CREATE TABLE [" & Name & "] (" & String.Join(", ", definitions) & ")"}
            ' Index names are per table in Access and per file in SQLite.
            For Each i In Indexes.Items
                result.Add("CREATE " & If(i.Unique, "UNIQUE ", "") & "INDEX [" & Name & "_" & i.Name & "] ON [" & Name & "] ([" &
                           String.Join("], [", i.Columns.Items.Select(Function(c) c.Name)) & "])")
            Next
            Return result
        End Function
    End Class

    Public Class Tables
        Implements IEnumerable
        Private ReadOnly catalog As Catalog
        Private ReadOnly items As New List(Of Table)

        ' The tables of the file as it is now, with their columns.
        Friend Sub New(catalog As Catalog)
            Me.catalog = catalog
            Using connection = AccessFile.Connect(catalog.ActiveConnection.Path)
                ' Lists only the file's tables, leaving out views and SQLite's own sqlite% tables;
                ' an Access catalog also lists its system tables and views.
                Using command As New SqliteCommand("SELECT m.name, p.name, p.type, p.""notnull"" FROM sqlite_master m JOIN pragma_table_info(m.name) p " &
                                                   "WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%' ORDER BY m.name, p.cid", connection)
                    Using reader = command.ExecuteReader()
                        While reader.Read()
                            ' Tables read here get columns only: their Keys and Indexes stay
                            ' empty, while ADOX fills them from the file's keys and indexes.
                            If items.Count = 0 OrElse items(items.Count - 1).Name <> reader.GetString(0) Then items.Add(New Table() With {.Name = reader.GetString(0), .ParentCatalog = catalog})
                            Dim c As New Column() With {.Name = reader.GetString(1), .Type = Column.FromDeclaration(reader.GetString(2))}
                            c.Properties("Nullable").Value = reader.GetInt64(3) = 0
                            items(items.Count - 1).Columns.Items.Add(c)
                        End While
                    End Using
                End Using
            End Using
        End Sub

        Public Sub Append(Item As Table)
            Using connection = AccessFile.Connect(catalog.ActiveConnection.Path)
                Using transaction = connection.BeginTransaction()
                    For Each statement In Item.Statements()
                        AccessFile.Execute(connection, statement)
                    Next
                    transaction.Commit()
                End Using
            End Using
            items.Add(Item)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class Catalog
        Public Property ActiveConnection As ADODB.Connection

        Public ReadOnly Property Tables As Tables
            Get
                ' Each read builds a new collection from the file as it is now, where ADOX keeps
                ' one collection per catalog until Refresh.
                Return New Tables(Me)
            End Get
        End Property
    End Class

End Namespace
