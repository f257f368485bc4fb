' Upgrades the schema of a password-protected Access database in place, through the ACE OLE DB
' provider, by running a fixed series of changes from top to bottom. Each change runs only when a
' scan of an ADOX catalog shows it has not been made yet. New tables are built from ADOX Table,
' Column, Key and Index objects and appended to a catalog bound to an ADODB connection. Added,
' retyped or dropped columns instead go through ALTER TABLE statements, each on its own
' OleDbConnection that is opened and closed for that step. A few boolean flags are reused from
' step to step, and the ADODB connection and catalog are rebuilt before every table creation and
' at two fixed points. Each applied step shows a modal message box, and any exception ends the
' pass and shows its message.
Imports System.Data.OleDb
Imports ADODB
Imports ADOX
Partial Public Class TORMEDOR_Managment_DB


    ''' <summary>
    ''' Takes the folder, the database file name and its password. Every connection string in the
    ''' method joins them as folder, a backslash, then the file name, so a folder "Projects" and a
    ''' file "Plant.accdb" give the data source Projects\Plant.accdb, and a folder that already ends
    ''' in a backslash gives two in a row. Nothing is returned, so the outcome shows only in the
    ''' file and the message boxes. Every change is behind a schema check, so a second call on an
    ''' upgraded file skips whatever its checks find already in place.
    ''' </summary>
    Public Shared Sub AggiornaDB_Pelrerio(ProjectNAME_FOLDER As String, ProjectNAME_ACCDB As String, ProjectNAME_ACCDB_PASS As String)
        ' These COM objects are shared by the whole method. The For Each loops use Tab and Col as
        ' their loop variables. Every table creation first replaces all of them with fresh
        ' instances, so Key and Ind start empty and Tab starts with no columns before they are
        ' filled in.
        Dim catalog As ADOX.Catalog
        Dim cnAdo As ADODB.Connection
        Dim Tab As ADOX.Table
        Dim Key As ADOX.Key
        Dim Col As ADOX.Column
        Dim Ind As ADOX.Index
        ' Each flag starts True, meaning "not found", and a scan sets it False on a match, so True
        ' means the change under it is still needed. The same flags are reset and reused by later
        ' steps, so a flag's value means something only between its reset and the If that reads
        ' it. The FILO step near the end uses the opposite sense.
        Dim condizione As Boolean
        Dim condizione2 As Boolean
        Dim condizione1 As Boolean
        ' A single Try covers the whole sequence. An exception in any step skips every step after
        ' it, and the changes already written before that point stay in the file.
        Try
            ' Only the connection and the catalog matter until the first table creation. The loops
            ' overwrite Tab and Col on every iteration, and each creation block makes new Table,
            ' Key, Column and Index objects of its own.
            catalog = New ADOX.Catalog
            cnAdo = New ADODB.Connection
            Tab = New ADOX.Table
            Key = New ADOX.Key
            Col = New ADOX.Column
            Ind = New ADOX.Index

            'ADODB.Connect
            cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & _
                   "Data Source=" & _
                   ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
            ' Binding the open connection to the catalog is what makes catalog.Tables list the
            ' file's tables with their Columns. Every scan below reads whichever catalog object
            ' this variable holds at that moment.
            catalog.ActiveConnection = cnAdo

            'Controllo Se Manca una Colonna (REFERENCE_DRAWING )
            condizione = True
            condizione1 = True
            condizione2 = True

            ' One pass over all tables sets three flags at once. REFERENCE_DRAWINGS is matched by
            ' table name alone. TITOLO_3 and QUANTITA_WORK_PROGRESS_3 are matched only as a column
            ' of one named table, so a column with the same name in any other table does not clear
            ' the flag.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "REFERENCE_DRAWINGS" Then
                    condizione = False
                End If

                For Each Col In Tab.Columns
                    ' Only CARTIGLIO_TABELLA_CAVI is examined here, yet the step this flag gates
                    ' adds the same five columns to four tables. Whether any of the four needs
                    ' them is therefore judged from this one table alone.
                    If Tab.Name.ToString = "CARTIGLIO_TABELLA_CAVI" And Col.Name.ToString = "TITOLO_3" Then
                        condizione1 = False
                    End If
                    If Tab.Name.ToString = "TABELLA_BILL_OF_MATERIAL" And Col.Name.ToString = "QUANTITA_WORK_PROGRESS_3" Then
                        condizione2 = False
                    End If
                Next
            Next

            ' Worked case: a file that already has REFERENCE_DRAWINGS and
            ' CARTIGLIO_TABELLA_CAVI.TITOLO_3 but lacks QUANTITA_WORK_PROGRESS_3 leaves the flags
            ' at False, False, True. Only the BILL_OF_MATERIAL step below runs, and only its
            ' message appears. To create a table, the current connection is closed and a new
            ' connection, catalog and set of ADOX objects is made, so the table is appended to a
            ' catalog on a live connection.
            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' The table gets its name and ParentCatalog before any column is appended. With
                ' ParentCatalog set, each appended column exposes the provider's Autoincrement and
                ' Nullable properties in its Properties collection, and the lines below write to
                ' those.
                Tab.Name = "REFERENCE_DRAWINGS"
                Tab.ParentCatalog = catalog
                ' Col only carries the name string. Each column is appended by name, type and
                ' size, then looked up again by that same name to set its properties, so the name
                ' in Col.Name must not change between the Append and the lookups after it.
                Col.Name = "DRAWING_ID"
                ' DRAWING_ID becomes a non-null autoincrement integer, so the engine numbers new
                ' rows itself. It is the column the primary key below refers to by name.
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "DRAWING_NUMBER"
                ' DRAWING_NUMBER, DRAWING_TITLE and DRAWING_NOTE are nullable variable-length
                ' Unicode text fields of at most 255 characters each.
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DRAWING_TITLE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DRAWING_NOTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True

                ' The key is named PrimaryKey, the same name every table created in this method
                ' uses for its primary key. Each table carries its own key, so the names do not
                ' collide.
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                ' The key refers to its column only by the string "DRAWING_ID", which must match
                ' the appended column exactly. The type and size arguments are passed the same way
                ' for every key and index in the method.
                Key.Columns.Append("DRAWING_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                ' Appending the table to the catalog's Tables collection is the call that creates
                ' it in the database file, together with its columns and key. Before this line the
                ' Table object exists only in memory.
                catalog.Tables.Append(Tab)

                'Rilascio Oggetti
                Key = Nothing
                Tab = Nothing
                Ind = Nothing

                ' MsgBox is modal, so the pass waits here until the user closes the box. The
                ' second line of text names the step just applied, and every step in the method
                ' carries a label of its own.
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_4_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            If condizione1 = True Then
                ' Column changes are sent as plain SQL on a separate OleDbConnection instead of
                ' the ADODB connection. Its connection string is built from the same three
                ' parameters.
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                ' The Using block disposes the connection even when ExecuteNonQuery throws, so the
                ' exception reaches the outer Catch with this connection already released. The
                ' explicit Close ends it on the normal path.
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    ' One ALTER TABLE statement adds all five columns, separated by commas, as
                    ' nullable TEXT(255). The four statements differ only in the table name and
                    ' run in order, so if one fails, the tables before it keep their new columns
                    ' and the tables after it are not touched.
                    Dim sql As String = "ALTER TABLE CARTIGLIO_TABELLA_CAVI ADD COLUMN " & _
                                         " TITOLO_3 TEXT(255) NULL, " & _
                                         " REPLACES TEXT(255) NULL, " & _
                                         " SCALE_DOC TEXT(255) NULL, " & _
                                         " FORMAT TEXT(255) NULL, " & _
                                         " SHEETS TEXT(255) NULL "
                    ' ExecuteNonQuery runs the DDL at once and returns no rows. Its return value
                    ' is not used, and a failure surfaces only as an exception.
                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()

                    sql = "ALTER TABLE CARTIGLIO_TABELLA_INTERCONNESSIONI ADD COLUMN " & _
                                         " TITOLO_3 TEXT(255) NULL, " & _
                                         " REPLACES TEXT(255) NULL, " & _
                                         " SCALE_DOC TEXT(255) NULL, " & _
                                         " FORMAT TEXT(255) NULL, " & _
                                         " SHEETS TEXT(255) NULL "

                    ' comando is reassigned rather than declared again. Each command has finished
                    ' executing before the next one is built on the same open connection.
                    comando = New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()

                    sql = "ALTER TABLE CARTIGLIO_TABELLA_PASSERELLE ADD COLUMN " & _
                                         " TITOLO_3 TEXT(255) NULL, " & _
                                         " REPLACES TEXT(255) NULL, " & _
                                         " SCALE_DOC TEXT(255) NULL, " & _
                                         " FORMAT TEXT(255) NULL, " & _
                                         " SHEETS TEXT(255) NULL "

                    comando = New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()

                    sql = "ALTER TABLE CARTIGLIO_TABELLA_TUBI ADD COLUMN " & _
                                         " TITOLO_3 TEXT(255) NULL, " & _
                                         " REPLACES TEXT(255) NULL, " & _
                                         " SCALE_DOC TEXT(255) NULL, " & _
                                         " FORMAT TEXT(255) NULL, " & _
                                         " SHEETS TEXT(255) NULL "

                    comando = New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_4_0_0_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If

            ' Only QUANTITA_WORK_PROGRESS_3 was checked by the scan, but this step adds both _3
            ' and _4. The pair is treated as one step and is either both added or not attempted.
            If condizione2 = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()
                    ' NUMBER with no size is Access SQL's generic numeric type. Both columns are
                    ' nullable, so existing rows get null in them.
                    Dim sql As String = "ALTER TABLE TABELLA_BILL_OF_MATERIAL ADD COLUMN " & _
                                         " QUANTITA_WORK_PROGRESS_3 NUMBER NULL, " & _
                                         " QUANTITA_WORK_PROGRESS_4 NUMBER NULL "
                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_4_0_0_Ver3", MsgBoxStyle.Information, "DalroZo")
            End If

            ' The flags are reset for a second round of checks. This scan reads the catalog
            ' variable as it now stands: the reconnected one if REFERENCE_DRAWINGS was just
            ' created, otherwise the one opened at the start.
            condizione = True
            condizione1 = True
            condizione2 = True

            ' ElseIf is enough because the three tests name different tables, so any one column
            ' can match at most one of them.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "TABELLA_RIEMPIMENTI" And Col.Name.ToString = "INSTRADAMENTO_CAD" Then
                        condizione = False
                    ElseIf Tab.Name.ToString = "TABELLA_CAVI" And Col.Name.ToString = "LUNGHEZZA_CAD" Then
                        condizione1 = False
                    ElseIf Tab.Name.ToString = "TABELLA_PERCORSI" And Col.Name.ToString = "DATI_CAD" Then
                        condizione2 = False
                    End If
                Next
            Next

            ' Each of the three steps here adds one BIT column, Access's yes/no type, to a
            ' different table. Each has its own statement and connection, so any subset of the
            ' three can run in a pass.
            If condizione = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    ' BIT is given no NULL or NOT NULL clause, so whatever the engine's default is
                    ' for a yes/no column applies.
                    Dim sql As String = "ALTER TABLE TABELLA_RIEMPIMENTI ADD COLUMN " & _
                                         " INSTRADAMENTO_CAD BIT "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_4_1_2_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            If condizione1 = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE TABELLA_CAVI  ADD COLUMN " & _
                                         " LUNGHEZZA_CAD BIT "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()

                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_4_1_2_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If

            If condizione2 = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()
                    Dim sql As String = "ALTER TABLE TABELLA_PERCORSI  ADD COLUMN " & _
                                         " DATI_CAD BIT "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_4_1_2_Ver3", MsgBoxStyle.Information, "DalroZo")
            End If
            'Network Users Aggiornamento ver 1_6_5_0 16/10/2020

            condizione = True

            ' Only the table name is tested. If NETWORK_USERS exists with any set of columns, this
            ' step leaves it as it is.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "NETWORK_USERS" Then
                    condizione = False
                End If
            Next

            ' The creation follows the same order as REFERENCE_DRAWINGS: reconnect, fresh objects,
            ' ParentCatalog, columns with their properties, key, then Tables.Append.
            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                Tab.Name = "NETWORK_USERS"
                Tab.ParentCatalog = catalog
                Col.Name = "NETUSER_ID"
                ' NETUSER_ID is the non-null autoincrement key. The code, date, time and active
                ' flag are declared non-null, while the reference and the note may be null.
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "NETUSER_CODE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "NETUSER_DATE"
                ' The date and the time are stored as text of at most 10 and 8 characters, not as
                ' date columns. Anything written to them must fit those widths.
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 10)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "NETUSER_TIME"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 8)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "NETUSER_QUADRO_RIFERIMENTO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "NETUSER_ACTIVE"
                ' NETUSER_ACTIVE is an adBoolean column declared non-null.
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adBoolean)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "NETUSER_NOTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True

                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("NETUSER_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver1_6_5_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' This round looks for a column in REFERENCE_DRAWINGS, the table the first step
            ' creates. On a file where that step has just run, the new table lacks DRAWING_REV, so
            ' both steps can apply in one pass.
            condizione = True

            'REFERENCE_DRAWINGS Aggiornamento ver 2_2_1_0 02/03/2021

            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "REFERENCE_DRAWINGS" And Col.Name.ToString = "DRAWING_REV" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()
                    ' DRAWING_REV is added as nullable TEXT(255), the same width as the other text
                    ' columns of REFERENCE_DRAWINGS.
                    Dim sql As String = "ALTER TABLE REFERENCE_DRAWINGS ADD COLUMN " & _
                                        " DRAWING_REV TEXT(255) NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver2_2_1_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            'TABELLA_INTERCONNESSIONI Aggiornamento ver 2_5_0_0 19/04/2021

            condizione = True

            ' The flag is cleared only by MEMO_CONNESSIONE inside TABELLA_INTERCONNESSIONI, and
            ' the step then adds it as a nullable MEMO column. MEMO is Access's long-text type,
            ' which is not held to the 255-character width of the TEXT columns.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "TABELLA_INTERCONNESSIONI" And Col.Name.ToString = "MEMO_CONNESSIONE" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()
                    Dim sql As String = "ALTER TABLE TABELLA_INTERCONNESSIONI ADD COLUMN " & _
                                        " MEMO_CONNESSIONE MEMO NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver2_5_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            'STATISTICS_USERS Aggiornamento ver 2_6_0_0 29/04/2021

            condizione = True
            condizione1 = True

            ' Two checks share this loop. STATISTICS_USERS is matched by table name. EVENTO in
            ' TABELLA_EVENTI must match both by name and by the ADOX type adLongVarWChar, so an
            ' EVENTO of any other type keeps condizione1 True and sends it to the ALTER COLUMN
            ' step below.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "STATISTICS_USERS" Then
                    condizione = False
                End If

                If Tab.Name.ToString = "TABELLA_EVENTI" Then
                    For Each Col In Tab.Columns
                        ' The table name is tested again inside the loop even though the outer If
                        ' already restricts it, and the result is the same. The line continuation
                        ' joins the type test to the same condition.
                        If Tab.Name.ToString = "TABELLA_EVENTI" And Col.Name.ToString = "EVENTO" _
                            And Col.Type = ADOX.DataTypeEnum.adLongVarWChar Then
                            condizione1 = False
                        End If
                    Next
                End If
            Next

            ' STATISTICS_USERS has two columns: the autoincrement ID used as its key and a
            ' required STATISTICS_INFO text of at most 255 characters.
            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                Tab.Name = "STATISTICS_USERS"
                Tab.ParentCatalog = catalog
                Col.Name = "ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "STATISTICS_INFO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False

                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver2_6_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' Unlike the other column steps, this one changes an existing column instead of adding
            ' one. ALTER COLUMN retypes EVENTO to a nullable MEMO in place, so TABELLA_EVENTI and
            ' its EVENTO column must both exist when it runs.
            If condizione1 = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()
                    Dim sql As String = "ALTER TABLE TABELLA_EVENTI ALTER COLUMN " & _
                                         " EVENTO MEMO NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver2_6_0_0_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If

            'CAVI Aggiornamento ver 3_0_0_0 19/07/2021

            Dim condizione3 As Boolean
            ' condizione3 is declared here rather than at the top. condizione2 keeps whatever
            ' value the second round gave it and is not read again below.
            condizione = True
            condizione1 = True
            condizione3 = True

            ' Nested Ifs limit the column loops to TABELLA_CAVI and PRINT_TABELLA_CABLESCHEDULE,
            ' so the columns of other tables are not walked in this scan.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "TABELLA_CAVI" Then
                    For Each Col In Tab.Columns
                        If Tab.Name.ToString = "TABELLA_CAVI" And Col.Name.ToString = "CAVO_CANCELLATO" Then
                            condizione = False
                        End If

                        If Tab.Name.ToString = "TABELLA_CAVI" And Col.Name.ToString = "AGGIORNAMENTO_CANTIERE" Then
                            condizione1 = False
                        End If
                    Next
                End If
                If Tab.Name.ToString = "PRINT_TABELLA_CABLESCHEDULE" Then
                    For Each Col In Tab.Columns
                        If Tab.Name.ToString = "PRINT_TABELLA_CABLESCHEDULE" And Col.Name.ToString = "PERCORSI2" Then
                            condizione3 = False
                        End If
                    Next
                End If
            Next

            ' CAVO_CANCELLATO is added as BIT. AGGIORNAMENTO_CANTIERE and PERCORSI2 are added as
            ' nullable MEMO. The three steps are independent, and each is applied only if its own
            ' column was not found.
            If condizione = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE TABELLA_CAVI  ADD COLUMN " & _
                                         " CAVO_CANCELLATO BIT "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_0_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            If condizione1 = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE TABELLA_CAVI  ADD COLUMN " & _
                                         " AGGIORNAMENTO_CANTIERE MEMO NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_0_0_0_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If

            If condizione3 = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE PRINT_TABELLA_CABLESCHEDULE  ADD COLUMN " & _
                                         " PERCORSI2 MEMO NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_0_0_0_Ver3", MsgBoxStyle.Information, "DalroZo")
            End If

            condizione = True

            ' The whole creation step is gated on this table name alone. An existing table with
            ' that name is left as it is, whatever its columns.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' The new table already includes TITOLO_3, REPLACES, SCALE_DOC, FORMAT and SHEETS,
                ' the five columns the earlier ALTER step added to the other four CARTIGLIO
                ' tables, so no later step has to add them.
                Tab.Name = "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI"
                Tab.ParentCatalog = catalog
                Col.Name = "ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                ' REVISIONE, DESCRIZIONE and DATA are the required columns after the key.
                ' REVISIONE and REVISIONE_CORRENTE hold at most two characters, DATA and
                ' RIFERIMENTO_DATA are date columns, and NUMERO_PAGINA1 is a nullable integer.
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "REVISIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "DESCRIZIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "DATA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDate)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "TECNICO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIFERIMENTO_DATA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDate)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIFERIMENTO_DISEGNO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIFERIMENTO_CHECK"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CLIENTE_1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CLIENTE_2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_CLIENTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_DISEGNO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_EQUAL"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "OBTEINED_FROM"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SUBSTITUITE_FOR"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REPLACED_BY"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_CORRENTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "NUMERO_PAGINA1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TITOLO_1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TITOLO_2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TITOLO_3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REPLACES"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SCALE_DOC"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "FORMAT"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SHEETS"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_0_0_1_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' This reconnect runs whether or not any step above made a change. Every check from
            ' here on reads a catalog built on a freshly opened connection, not one left over from
            ' an earlier creation.
            cnAdo.Close()
            cnAdo = New ADODB.Connection
            catalog = New ADOX.Catalog
            Tab = New ADOX.Table
            Key = New ADOX.Key
            Col = New ADOX.Column
            Ind = New ADOX.Index
            'Open connection
            cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
            catalog.ActiveConnection = cnAdo

            ' condizionec is a flag kept for this one check. It stays True, and the version table
            ' below is created, unless a table with this name is found.
            Dim condizionec As Boolean
            condizionec = True

            For Each Tab In catalog.Tables

                If Tab.Name.ToString = "PELRERIO_VERSION" Then
                    condizionec = False
                End If
            Next

            ' The reconnect inside this block repeats the one just done above, then builds the
            ' table on the new catalog the same way as the other creations.
            If condizionec = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                Tab.Name = "PELRERIO_VERSION"
                Tab.ParentCatalog = catalog
                Col.Name = "ID"
                ' PELRERIO_VERSION is created empty, and this method writes no row to it. VER_1 to
                ' VER_4 and VER_ACCDB are required text of at most 10 characters, while VER_DATA
                ' and VER_NOTE may be null.
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "VER_1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 10)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "VER_2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 10)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "VER_3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 10)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "VER_4"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 10)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "VER_ACCDB"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 10)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "VER_DATA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDate)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "VER_NOTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True

                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_1_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' QUADRO_RIFERIMENTO is looked for only inside PRINT_CI_001. Where it is missing, it
            ' is added as nullable TEXT(50), the same width used for this name in the print tables
            ' created further down.
            condizione = True

            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "PRINT_CI_001" Then

                    For Each Col In Tab.Columns

                        If Tab.Name.ToString = "PRINT_CI_001" And Col.Name.ToString = "QUADRO_RIFERIMENTO" Then
                            condizione = False
                        End If
                    Next
                End If
            Next

            If condizione = True Then
                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE PRINT_CI_001  ADD COLUMN " & _
                                         " QUADRO_RIFERIMENTO TEXT(50) NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_1_1_1_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' Second unconditional reconnect. The reel-table checks and every step after them read
            ' a catalog opened after the PRINT_CI_001 step, whether that step ran or not.
            cnAdo.Close()
            cnAdo = New ADODB.Connection
            catalog = New ADOX.Catalog
            Tab = New ADOX.Table
            Key = New ADOX.Key
            Col = New ADOX.Column
            Ind = New ADOX.Index
            'Open connection
            cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
            catalog.ActiveConnection = cnAdo

            Dim condizionebo As Boolean
            condizionebo = True

            For Each Tab In catalog.Tables

                If Tab.Name.ToString = "TABELLA_BOBINE" Then
                    condizionebo = False
                End If
            Next

            ' TABELLA_BOBINE is created with BOBINA as required text of at most 15 characters. Its
            ' measurement columns are nullable doubles whose units the schema does not fix.
            If condizionebo = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                Tab.Name = "TABELLA_BOBINE"
                Tab.ParentCatalog = catalog
                Col.Name = "ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "CODICE_CAVO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DIAMETRO_CAVO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DIAMETRO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_MASSIMA_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIEMPIMENTO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PESO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DESCRIZIONE_BOBINA1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DESCRIZIONE_BOBINA2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DESCRIZIONE_BOBINA3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "GRUPPO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "GRUPPO_PREFERITO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True

                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' Besides the primary key, the table gets a unique index named Index_2 on BOBINA,
                ' so the database rejects two rows with the same BOBINA value.
                Ind.Name = "Index_2"
                Ind.Unique = True
                Ind.Columns.Append("BOBINA", ADOX.DataTypeEnum.adVarWChar, 0)

                ' The key and the index are both attached to the Table before Tables.Append, so
                ' the table, its key and its unique index are created by that single call.
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)

                Tab.Indexes.Append(Ind)

                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_3_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' The CARTIGLIO_TABELLA_BOBINE check runs on whichever catalog is now current, which
            ' includes TABELLA_BOBINE if the block above just appended it.
            condizione = True

            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "CARTIGLIO_TABELLA_BOBINE" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' Same columns, widths and null rules as CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI
                ' above, under a different table name, with the autoincrement ID as its key.
                Tab.Name = "CARTIGLIO_TABELLA_BOBINE"
                Tab.ParentCatalog = catalog
                Col.Name = "ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "REVISIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "DESCRIZIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "DATA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDate)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "TECNICO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIFERIMENTO_DATA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDate)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIFERIMENTO_DISEGNO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIFERIMENTO_CHECK"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CLIENTE_1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CLIENTE_2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_CLIENTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_DISEGNO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_EQUAL"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "OBTEINED_FROM"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SUBSTITUITE_FOR"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REPLACED_BY"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_CORRENTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "NUMERO_PAGINA1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TITOLO_1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TITOLO_2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TITOLO_3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REPLACES"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SCALE_DOC"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "FORMAT"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SHEETS"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 255)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_3_0_0_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If

            condizione = True

            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "PRINT_TABELLA_BOBINE" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' PRINT_TABELLA_BOBINE repeats the _BOBINA columns of TABELLA_BOBINE with BOBINA
                ' nullable and no unique index, then adds cable and terminal columns. Its key
                ' column is PRINT_ID rather than ID.
                Tab.Name = "PRINT_TABELLA_BOBINE"
                Tab.ParentCatalog = catalog
                Col.Name = "PRINT_ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "REVISIONE_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_CAVO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DIAMETRO_CAVO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DIAMETRO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_MASSIMA_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "RIEMPIMENTO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PESO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DESCRIZIONE_BOBINA1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DESCRIZIONE_BOBINA2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DESCRIZIONE_BOBINA3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "GRUPPO_BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "GRUPPO_PREFERITO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                ' REVISIONE_CAVO, LIVELLO_CAVO and the lengths are all nullable. LIVELLO_CAVO
                ' holds a single character, and SEZIONE_CAVO and TIPO_CAVO are limited to 14 and
                ' 12 characters.
                Col.Name = "REVISIONE_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CODICE_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SEZIONE_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 14)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TIPO_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 12)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DIAMETRO_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "QUADRO_RIFERIMENTO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DA_QUADRO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DA_MORSETTIERA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "A_QUADRO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "A_MORSETTIERA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LIVELLO_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 1)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_INIZIALE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_FINALE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_TOTALE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                ' CHECK_CAVO is the only column here besides PRINT_ID that is declared non-null.
                Col.Name = "CHECK_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adBoolean)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "NOTE_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("PRINT_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_3_0_0_Ver3", MsgBoxStyle.Information, "DalroZo")
            End If

            condizione = True

            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "PRINT_RM_001" Then
                    condizione = False
                End If
            Next

            ' PRINT_RM_001 is a three-column table: the autoincrement PRINT_ID key plus nullable
            ' BOBINA and CAVO, sized as in the other reel and cable tables.
            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                Tab.Name = "PRINT_RM_001"
                Tab.ParentCatalog = catalog
                Col.Name = "PRINT_ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "BOBINA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("PRINT_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_3_0_0_Ver4", MsgBoxStyle.Information, "DalroZo")

                ' The ANAGRAFICA_BOBINE check sits inside the PRINT_RM_001 block, so it is made
                ' only in a pass that has just created PRINT_RM_001. On a file that already has
                ' PRINT_RM_001, ANAGRAFICA_BOBINE is neither checked nor created here.
                condizione = True

                For Each Tab In catalog.Tables
                    If Tab.Name.ToString = "ANAGRAFICA_BOBINE" Then
                        condizione = False
                    End If
                Next

                If condizione = True Then
                    cnAdo.Close()
                    cnAdo = New ADODB.Connection
                    catalog = New ADOX.Catalog
                    Tab = New ADOX.Table
                    Key = New ADOX.Key
                    Col = New ADOX.Column
                    Ind = New ADOX.Index
                    'Open connection
                    cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                    catalog.ActiveConnection = cnAdo
                    ' CODICE_BOBINA is required text of at most 15 characters. Unlike
                    ' TABELLA_BOBINE, this table gets no unique index, so the schema accepts
                    ' duplicate codes.
                    Tab.Name = "ANAGRAFICA_BOBINE"
                    Tab.ParentCatalog = catalog
                    Col.Name = "ID"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                    Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                    Tab.Columns(Col.Name).Properties("Nullable").Value = False
                    Col.Name = "CODICE_BOBINA"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 15)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = False
                    Col.Name = "DIAMETRO_CAVO_BOBINA"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "DIAMETRO_BOBINA"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "LUNGHEZZA_MASSIMA_BOBINA"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "PESO_BOBINA"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "DESCRIZIONE_BOBINA1"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "DESCRIZIONE_BOBINA2"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "DESCRIZIONE_BOBINA3"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 25)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "GRUPPO_BOBINA"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True
                    Col.Name = "GRUPPO_PREFERITO"
                    Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                    Tab.Columns(Col.Name).Properties("Nullable").Value = True

                    Key.Name = "PrimaryKey"
                    Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                    Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)

                    Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)

                    catalog.Tables.Append(Tab)

                    MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver3_3_0_0_Ver5", MsgBoxStyle.Information, "DalroZo")
                End If
            End If
            'VERSIONE 4_0_0_8

            condizione = True

            ' After the nested block, catalog may be any of three objects: the one from the second
            ' fixed reconnect, the one made for PRINT_RM_001, or the one made for
            ' ANAGRAFICA_BOBINE. Each of them lists the tables appended up to that point.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "PRINT_TI_010" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' PRINT_TI_010 and PRINT_TCI_010, created further down, get the same eight columns
                ' with the same widths and null rules. Only the table names differ.
                Tab.Name = "PRINT_TI_010"
                Tab.ParentCatalog = catalog
                Col.Name = "PRINT_ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "REVISIONE_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "STRUTTURA_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "FILO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 6)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PARTENZA_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "ARRIVO_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "NOTE_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("PRINT_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver4_0_0_8_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            'VERSIONE 4_0_0_8 ELIMINA COLONNA "FILO" DA TABELLA_INTERCONNESIONI

            condizione = True

            ' Here the flag works the other way round. It is cleared only when
            ' TABELLA_INTERCONNESSIONI has a FILO column marked not nullable, and the drop below
            ' runs when the flag is False. If FILO is absent or nullable, nothing happens, and
            ' once dropped it cannot match again.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    ' VB's And does not short-circuit, so the Nullable property is read for every
                    ' column of every table, not only for FILO.
                    If Tab.Name.ToString = "TABELLA_INTERCONNESSIONI" And Col.Name.ToString = "FILO" And Col.Properties("Nullable").Value = False Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = False Then
                Dim connectionstring_1 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione_1 As New OleDbConnection(connectionstring_1)
                    connessione_1.Open()

                    ' DROP COLUMN removes FILO and every value stored in it from
                    ' TABELLA_INTERCONNESSIONI. The step uses its own _1 variable names but the
                    ' same open, execute, close pattern.
                    Dim sql_1 As String = "ALTER TABLE TABELLA_INTERCONNESSIONI DROP COLUMN FILO "
                    Dim comando_1 As New OleDbCommand(sql_1, connessione_1)
                    comando_1.ExecuteNonQuery()
                    connessione_1.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver4_0_0_8_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If

            'VERSIONE 4_3_3_0

            condizione = True

            ' MARKER in TABELLA_PERCORSI is checked by name only. When it is missing, it is added
            ' as a BIT column with no explicit null clause.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "TABELLA_PERCORSI" And Col.Name.ToString = "MARKER" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then

                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE TABELLA_PERCORSI ADD COLUMN " & _
                                         " MARKER BIT "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver4_3_3_0_Ver1", MsgBoxStyle.Information, "DalroZo")

            End If

            'Versione 4.8 - TABELLA_CAVI COLONNE AGGIUNTE PER WORK PROGRESS

            condizione = True

            ' Only WP_AREA_IMPIANTO is looked for, so the presence of that one column stands for
            ' all eleven columns added with it below.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "TABELLA_CAVI" And Col.Name.ToString = "WP_AREA_IMPIANTO" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then

                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    ' Eleven columns are added in one statement. WP_CAVO_APPROVATO and
                    ' WP_CAVO_RIFIUTATO are YESNO NOT NULL, WP_CAVO_RIFIUTATO_NOTE_STORICO is
                    ' MEMO, the two WP_DATA_ columns are DATE, and the rest are nullable
                    ' TEXT(250).
                    Dim sql As String = "ALTER TABLE TABELLA_CAVI ADD COLUMN " & _
                                         " WP_AREA_IMPIANTO TEXT(250) NULL, " & _
                                         " WP_CAVO_APPROVATO YESNO NOT NULL, " & _
                                         " WP_CAVO_NOTE_APPROVAZIONE TEXT(250) NULL, " & _
                                         " WP_CAVO_RIFIUTATO YESNO NOT NULL, " & _
                                         " WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE TEXT(250) NULL, " & _
                                         " WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE TEXT(250) NULL, " & _
                                         " WP_CAVO_RIFIUTATO_NOTE_STORICO MEMO NULL, " & _
                                         " WP_DATA_AGGIORNAMENTO_SUPERVISORE DATE NULL, " & _
                                         " WP_UTENTE_SUPERVISORE TEXT(250) NULL, " & _
                                         " WP_DATA_AGGIORNAMENTO_INSTALLATORE DATE NULL, " & _
                                         " WP_UTENTE_INSTALLATORE TEXT(250) NULL "

                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver4_8_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")

            End If

            'Versione 6.1 - TABELLA_CAVI COLONNE AGGIUNTE PER ANAGRAFICA, PERCORSI


            condizione = True

            ' WP_AREA_IMPIANTO_DESCRIZIONE is the marker for the nine columns of the next
            ' statement. An exact name comparison is used, so the WP_AREA_IMPIANTO column from the
            ' previous step does not match it.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "TABELLA_CAVI" And Col.Name.ToString = "WP_AREA_IMPIANTO_DESCRIZIONE" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then

                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    ' All nine columns are nullable TEXT(250). WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO,
                    ' WP_GRUPPO_PER_SEZIONE and WP_FILI_CAVO also go to ANAGRAFICA_CAVI, and the
                    ' area columns go to TABELLA_PERCORSI, each behind its own check.
                    Dim sql As String = "ALTER TABLE TABELLA_CAVI ADD COLUMN " & _
                                         " WP_AREA_IMPIANTO_DESCRIZIONE TEXT(250) NULL, " & _
                                         " WP_LIVELLO_PIANO TEXT(250) NULL, " & _
                                         " WP_TIPO_CAVO TEXT(250) NULL, " & _
                                         " WP_TIPOLOGIA_CAVO TEXT(250) NULL, " & _
                                         " WP_GRUPPO_PER_SEZIONE TEXT(250) NULL, " & _
                                         " WP_FILI_CAVO TEXT(250) NULL, " & _
                                         " WP_NOME_DOC_TABELLA_CAVI TEXT(250) NULL, " & _
                                         " WP_TIPO_IMPIANTO TEXT(250) NULL, " & _
                                         " WP_MACRO_AREA TEXT(250) NULL"
                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver6_1_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")

            End If

            'Versione 6.1 - ANAGRAFICA_CAVI COLONNE AGGIUNTE PER ANAGRAFICA, PERCORSI

            condizione = True

            ' ANAGRAFICA_CAVI is not created anywhere in this method, only altered, so the ALTER
            ' TABLE below needs the table to exist already in the file.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "ANAGRAFICA_CAVI" And Col.Name.ToString = "WP_TIPO_CAVO" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then

                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    ' The four columns added here share their names and TEXT(250) width with four
                    ' of the columns just added to TABELLA_CAVI.
                    Dim sql As String = "ALTER TABLE ANAGRAFICA_CAVI ADD COLUMN " & _
                                         " WP_TIPO_CAVO TEXT(250) NULL, " & _
                                         " WP_TIPOLOGIA_CAVO TEXT(250) NULL, " & _
                                         " WP_GRUPPO_PER_SEZIONE TEXT(250) NULL, " & _
                                         " WP_FILI_CAVO TEXT(250) NULL "
                    Dim comando As New OleDbCommand(sql, connessione)
                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver6_1_0_0_Ver2", MsgBoxStyle.Information, "DalroZo")

            End If

            'Versione 6.1 - PERCORSI COLONNE AGGIUNTE PER ANAGRAFICA, PERCORSI

            condizione = True

            ' WP_NOME_GRUPPO_PERCORSO is the marker for the four TABELLA_PERCORSI columns, of
            ' which the last three reuse the area names added to TABELLA_CAVI.
            For Each Tab In catalog.Tables
                For Each Col In Tab.Columns
                    If Tab.Name.ToString = "TABELLA_PERCORSI" And Col.Name.ToString = "WP_NOME_GRUPPO_PERCORSO" Then
                        condizione = False
                    End If
                Next
            Next

            If condizione = True Then

                Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS
                Using connessione As New OleDbConnection(connectionstring)
                    connessione.Open()

                    Dim sql As String = "ALTER TABLE TABELLA_PERCORSI ADD COLUMN " & _
                                         " WP_NOME_GRUPPO_PERCORSO TEXT(250) NULL, " & _
                                         " WP_AREA_IMPIANTO TEXT(250) NULL, " & _
                                         " WP_AREA_IMPIANTO_DESCRIZIONE TEXT(250) NULL, " & _
                                         " WP_MACRO_AREA TEXT(250) NULL "
                    Dim comando As New OleDbCommand(sql, connessione)

                    comando.ExecuteNonQuery()
                    connessione.Close()
                End Using
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver6_1_0_0_Ver3", MsgBoxStyle.Information, "DalroZo")

            End If

            'VERSIONE 6.2 (PLANT UNIT)

            condizione = True

            ' TABELLA_PLANT_UNIT is checked by name and, when absent, built with the
            ' reconnect-and-create order used for every other new table.
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "TABELLA_PLANT_UNIT" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' REVISIONE_PU (two characters) and PU are required, while PU_DESCRIZIONE and
                ' PU_NOTE are nullable text of at most 250 characters.
                Tab.Name = "TABELLA_PLANT_UNIT"
                Tab.ParentCatalog = catalog
                Col.Name = "ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "REVISIONE_PU"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "PU"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "PU_DESCRIZIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PU_NOTE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 250)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True

                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' A unique index on PU stops two rows from sharing a PU value. It uses the same
                ' index name, Index_2, as the one on TABELLA_BOBINE, but belongs to a different
                ' table.
                Ind.Name = "Index_2"
                Ind.Unique = True
                Ind.Columns.Append("PU", ADOX.DataTypeEnum.adVarWChar, 0)

                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)

                Tab.Indexes.Append(Ind)

                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver6_2_0_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            'Versione 6.8.3 (PRINT_TCI_010)

            condizione = True

            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "PRINT_TCI_010" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                ' The columns match PRINT_TI_010 one for one, so both tables can hold rows of the
                ' same shape.
                Tab.Name = "PRINT_TCI_010"
                Tab.ParentCatalog = catalog
                Col.Name = "PRINT_ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                Col.Name = "REVISIONE_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "STRUTTURA_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "FILO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 6)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PARTENZA_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "ARRIVO_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "NOTE_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("PRINT_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver6_8_3_0_Ver1", MsgBoxStyle.Information, "DalroZo")
            End If

            ' PRINT_TABELLA_CAVI_INTERCONNESSIONI is the last table created. The check reads the
            ' catalog left by whichever creation ran most recently, or by the second fixed
            ' reconnect.
            condizione = True
            For Each Tab In catalog.Tables
                If Tab.Name.ToString = "PRINT_TABELLA_CAVI_INTERCONNESSIONI" Then
                    condizione = False
                End If
            Next

            If condizione = True Then
                cnAdo.Close()
                cnAdo = New ADODB.Connection
                catalog = New ADOX.Catalog
                Tab = New ADOX.Table
                Key = New ADOX.Key
                Col = New ADOX.Column
                Ind = New ADOX.Index
                'Open connection
                cnAdo.Open("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";" & "Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS)
                catalog.ActiveConnection = cnAdo
                Tab.Name = "PRINT_TABELLA_CAVI_INTERCONNESSIONI"
                Tab.ParentCatalog = catalog
                Col.Name = "PRINT_ID"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Autoincrement").Value = True
                Tab.Columns(Col.Name).Properties("Nullable").Value = False
                ' CAPITOLO is a nullable integer. The cable and terminal columns reuse the widths
                ' of PRINT_TABELLA_BOBINE, and FILO uses the six-character width of the two
                ' connection print tables.
                Col.Name = "CAPITOLO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adInteger)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 100)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "TIPO_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 12)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "SEZIONE_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 14)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DIAMETRO_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LUNGHEZZA_TOTALE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adDouble)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "LIVELLO_CAVO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 1)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "FILO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 6)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "QUADRO_RIFERIMENTO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DA_QUADRO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "DA_MORSETTIERA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PARTENZA_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "A_QUADRO"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "A_MORSETTIERA"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "ARRIVO_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "NOTE_CONNESSIONE"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                ' The four PERCORSO columns each come with a two-character REVISIONE_P column of
                ' the same number, giving the pairs 1 to 4.
                Col.Name = "PERCORSO1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_P1"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PERCORSO2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_P2"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PERCORSO3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_P3"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "PERCORSO4"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 50)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Col.Name = "REVISIONE_P4"
                Tab.Columns.Append(Col.Name, ADOX.DataTypeEnum.adVarWChar, 2)
                Tab.Columns(Col.Name).Properties("Nullable").Value = True
                Key.Name = "PrimaryKey"
                Key.Type = ADOX.KeyTypeEnum.adKeyPrimary
                Key.Columns.Append("PRINT_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                Tab.Keys.Append(Key, ADOX.KeyTypeEnum.adKeyPrimary)
                catalog.Tables.Append(Tab)
                MsgBox("Update Pelrerio.DB" & vbNewLine & "Update_TO_Ver6_8_3_0_Ver2", MsgBoxStyle.Information, "DalroZo")
            End If


            'Chiusura e pulizia record
            cnAdo.Close()
            ' On the normal path, the last open ADODB connection is closed just above, and the COM
            ' references are then cleared so no variable keeps the connection or catalog alive.
            cnAdo = Nothing
            catalog = Nothing
            Tab = Nothing
            Key = Nothing
            Col = Nothing
            Ind = Nothing

        Catch ex As Exception
            ' Any exception from any step lands here. Its message is shown with an exclamation
            ' icon, and the method then returns to its caller as it does on the normal path. The
            ' steps before the failing one stay applied, and a later call repeats the checks from
            ' the top.
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

End Class
