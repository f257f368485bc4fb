Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid

''' <summary>
''' The members the other pieces call and no piece held: loading and saving of the cables (TC) and of the
''' interconnections of the current cable (TI), the refresh of the current cable, the searches and checks,
''' the lengths and fillings from the routed trays, the zoom, and the handlers of the items nothing joined.
''' </summary>
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

#Region "Load / Update Database"
    ''' <summary>
    ''' Fills TABELLA_CAVI for the cable grid. The dataset is the same object under both names the pieces
    ''' use (RibbonButton20 adds rows through BGA_dataset), and the query is kept for the reloads.
    ''' </summary>
    Public Sub Load_DataBASE_TC(ByVal QRY_STRING As String)
        Try
            ' The query is stored first, so the reload after inserting cables (Update_DataBASE_TC)
            ' runs the same query, with its filter and order.
            QRY_LAST_Query_TabellaCavi = QRY_STRING

            ' This connection field is used only here. The interconnections use
            ' TORMEDOR_connection_db2, and the helpers below open their own.
            TORMEDOR_connection = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection.Open()
            Dim new_dataset As New DataSet
            Dim new_dataadapter As New OleDb.OleDbDataAdapter(QRY_STRING, TORMEDOR_connection)
            ' The builder generates the insert, update and delete commands from the query; it is
            ' kept in TORMEDOR_builder for Update_DataBASE_TC.
            Dim new_builder As New OleDb.OleDbCommandBuilder(new_dataadapter)
            new_dataadapter.Fill(new_dataset, "TABELLA_CAVI")
            ' The new dataset replaces the old one only after Fill succeeds, so a failed reload
            ' leaves the grid and the fields on the previous data.
            TORMEDOR_dataset = new_dataset
            BGA_dataset = TORMEDOR_dataset
            TORMEDOR_dataadapter = new_dataadapter
            TORMEDOR_builder = new_builder

            BindingSource1.DataSource = TORMEDOR_dataset
            BindingSource1.DataMember = "TABELLA_CAVI"
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_CAVI", True)
            ' The connection stays open only for Fill; Update opens it again by itself.
            TORMEDOR_connection.Close()
        Catch ex As Exception
            ' The error is also put on the clipboard, after it has been shown and logged.
            If TORMEDOR_connection IsNot Nothing Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub

    ''' <summary>Fills the interconnections (always those of one cable) for the lower grid; CAVO is the value of the query's "?", if it has one.</summary>
    Public Sub Load_DataBASE_TI(ByVal QRY_STRING As String, Optional ByVal CAVO As String = Nothing)
        Try
            ' The interconnections have a connection of their own, so loading them never touches
            ' the cable grid's connection.
            TORMEDOR_connection_db2 = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection_db2.Open()
            ' The dataset and adapter are built in locals and stored in the fields only after Fill
            ' succeeds. If Fill throws, the fields still match the dataset the grid is bound to.
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDb.OleDbDataAdapter(QRY_STRING, TORMEDOR_connection_db2)
            ' OleDb parameters are matched by position, not by the "?" name. A query with one "?"
            ' needs CAVO, and a query without one needs CAVO left as Nothing.
            If CAVO IsNot Nothing Then newAdapter.SelectCommand.Parameters.AddWithValue("?", CAVO)
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "TABELLA_INTERCONNESSIONI")
            TORMEDOR_dataset_db2 = newDataset : TORMEDOR_dataadapter_db2 = newAdapter : TORMEDOR_builder_db2 = newBuilder

            BindingSource2.DataSource = TORMEDOR_dataset_db2
            BindingSource2.DataMember = "TABELLA_INTERCONNESSIONI"
            C1TrueDBGrid2.SetDataBinding(BindingSource2, "TABELLA_INTERCONNESSIONI", True)
            TORMEDOR_connection_db2.Close()

            ' The cable column can't be edited in the lower grid, since every row shown belongs to
            ' the current cable.
            C1TrueDBGrid2.Splits(0).DisplayColumns("CAVO").Locked = True
        Catch ex As Exception
            If TORMEDOR_connection_db2 IsNot Nothing Then TORMEDOR_connection_db2.Close()
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub

    Public Sub Update_DataBASE_TC()
        Try
            BindingSource1.EndEdit()
            If Not IsNothing(TORMEDOR_dataset.GetChanges()) Then
                ' Cables just inserted take their ID from the database: then the saved cables are shown, on the same cable.
                Dim nuovi As Boolean = Not IsNothing(TORMEDOR_dataset.GetChanges(DataRowState.Added))
                ' The cable name is read before Update because the reload below rebinds the grid.
                ' Ricerca_CAVO then finds the same cable by name, or returns -1 if the query no
                ' longer returns it.
                Dim cavo As String = C1TrueDBGrid1.Columns("CAVO").Value.ToString
                ' Each row sent is marked unchanged right away, so a later GetChanges doesn't send
                ' it again.
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_CAVI")
                ' The update command is taken again from the builder after the Update.
                TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
                ' Without new cables nothing is reloaded, and the grid stays on its current row.
                If nuovi Then
                    Load_DataBASE_TC(QRY_LAST_Query_TabellaCavi)
                    C1TrueDBGrid1.Row = Ricerca_CAVO(cavo)
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
            Clipboard.Clear()
            Clipboard.SetText(MSG_BOX)
        End Try
    End Sub

    Public Sub Update_DataBASE_TI()
        Try
            BindingSource2.EndEdit()
            ' Unlike the cables, any saved change reloads the interconnections.
            If Not IsNothing(TORMEDOR_dataset_db2.GetChanges()) Then
                TORMEDOR_dataadapter_db2.AcceptChangesDuringUpdate = True
                TORMEDOR_dataadapter_db2.Update(TORMEDOR_dataset_db2, "TABELLA_INTERCONNESSIONI")
                TORMEDOR_dataadapter_db2.UpdateCommand = TORMEDOR_builder_db2.GetUpdateCommand
                ' The rows just inserted take their ID from the database: the saved rows are shown, on the same row.
                Dim riga As Integer = C1TrueDBGrid2.Row
                ' USER_CABLE must still name the cable the rows belong to, so
                ' Aggiorna_Visualizzazione_Globale saves before it changes USER_CABLE.
                Load_DataBASE_TI("Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = ? ORDER BY ID ", My.Settings.USER_CABLE)
                ' The row is restored by position, not by content: with rows 0 to 4 and row 3
                ' current, row 3 is current again after the reload.
                C1TrueDBGrid2.Row = riga
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
            Clipboard.Clear()
            Clipboard.SetText(MSG_BOX)
        End Try
    End Sub

    ''' <summary>Offers to save the cables, then the interconnections, when either holds unsaved changes; the
    ''' changes not saved are dropped, so no later save writes them.</summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            ' Queued window messages are handled first, before the edits of both grids are closed
            ' and checked.
            Application.DoEvents()
            BindingSource1.EndEdit()
            BindingSource2.EndEdit()
            ' Each dataset is checked for Nothing, so this also runs when a load failed before
            ' filling it.
            If Not IsNothing(TORMEDOR_dataset) AndAlso Not IsNothing(TORMEDOR_dataset.GetChanges()) Then
                If MessageBox.Show("The CABLE database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    Update_DataBASE_TC()
                Else
                    TORMEDOR_dataset.RejectChanges()
                End If
            End If
            If Not IsNothing(TORMEDOR_dataset_db2) AndAlso Not IsNothing(TORMEDOR_dataset_db2.GetChanges()) Then
                If MessageBox.Show("The INTERCONNECTION database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' Cables are handled before interconnections, and each prompt is answered on
                    ' its own.
                    Update_DataBASE_TI()
                Else
                    TORMEDOR_dataset_db2.RejectChanges()
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub

    ''' <summary>The wires of the current cable's wire code (ANAGRAFICA_FILI), one a row from row 1; row 0 is hidden.</summary>
    Private Sub Load_DataBASE_WIRE()
        Try
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim ds As New DataSet
            Try
                ' The wire code reaches LIKE as a parameter. An exact code matches itself, and any
                ' % or _ in it acts as a wildcard.
                Dim da As New OleDbDataAdapter("SELECT * FROM ANAGRAFICA_FILI WHERE CODICE_FILO LIKE ? ORDER BY ID", conn)
                da.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1.Columns("CODICE_FILO").Value.ToString)
                da.Fill(ds, "TMP_TABLE")
            Finally
                ' The connection closes even when Fill throws; the outer Catch then reports the
                ' error.
                conn.Close()
            End Try

            Dim fili As DataTable = ds.Tables("TMP_TABLE")
            ' The grid has one row more than the wires: row 0 holds the wire code and is hidden,
            ' and wire i goes in row i + 1. With 3 wires the grid has 4 rows, and the wires are in
            ' rows 1 to 3.
            C1FlexGrid1.Rows.Count = fili.Rows.Count + 1
            C1FlexGrid1(0, 1) = C1TrueDBGrid1.Columns("CODICE_FILO").Value.ToString
            For i As Integer = 0 To fili.Rows.Count - 1
                C1FlexGrid1(i + 1, 1) = fili.Rows(i).Item("FILO").ToString
            Next
            C1FlexGrid1.Rows(0).Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub

    ''' <summary>The reference boards of the project, for the network board selector.</summary>
    Private Sub Load_DataBASE_ReferenceBOARD()
        Try
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim ds As New DataSet
            Try
                ' Each board comes back once, blanks excluded, in sorted order.
                Dim da As New OleDbDataAdapter("SELECT DISTINCT QUADRO_RIFERIMENTO FROM TABELLA_CAVI WHERE QUADRO_RIFERIMENTO IS NOT NULL ORDER BY QUADRO_RIFERIMENTO", conn)
                da.Fill(ds, "TMP_TABLE")
            Finally
                conn.Close()
            End Try

            ' The list is cleared first, so each call rebuilds it.
            RibbonComboBox7.Items.Clear()
            For Each riga As DataRow In ds.Tables("TMP_TABLE").Rows
                RibbonComboBox7.Items.Add(riga.Item("QUADRO_RIFERIMENTO").ToString)
            Next
            ' The saved board is shown as the text even when the list doesn't contain it.
            RibbonComboBox7.Text = My.Settings.User_NETWORK_board
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
#End Region

#Region "Riferimenti e visualizzazione del cavo corrente"
    ''' <summary>The references of the current cable: USER_CABLE (the cable the interconnection edits take), the
    ''' Cable button, the Row/Col labels the navigator reads and the wire code.</summary>
    Private Sub Aggiorna_Riferimenti_Cavi()
        Try
            ' The interconnection loads and saves take their cable from this setting.
            My.Settings.USER_CABLE = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            RibbonButton4.Text = My.Settings.USER_CABLE
            ' Row and Col are zero-based, but the labels count from 1, so the first row shows "Row
            ' 1".
            RibbonLabel1.Text = "Row " & (C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & (C1TrueDBGrid1.Col + 1)
            RibbonLabel3.Text = "WireCode " & C1TrueDBGrid1.Columns("CODICE_FILO").Value.ToString
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
            Clipboard.Clear()
            Clipboard.SetText(MSG_BOX)
        End Try
    End Sub

    ''' <summary>After a move to another cable: the interconnections being edited are saved, then the references,
    ''' the interconnections, the wires (and the QR code, when always active) of the current cable are shown.</summary>
    Public Sub Aggiorna_Visualizzazione_Globale()
        Try
            ' The save must come before Aggiorna_Riferimenti_Cavi changes USER_CABLE, so the
            ' reload inside Update_DataBASE_TI still picks the previous cable's rows. Keep this
            ' order.
            Update_DataBASE_TI()
            Aggiorna_Riferimenti_Cavi()
            ' The lower grid then shows the rows of the new cable.
            Load_DataBASE_TI("Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = ? ORDER BY ID ", My.Settings.USER_CABLE)
            Load_DataBASE_WIRE()
            ' With "QR Code always Active" the QR code follows the current cable.
            If QRCodeAlwaysActiveToolStripMenuItem.Checked Then RibbonButton31_Click(Me, EventArgs.Empty)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
            Clipboard.Clear()
            Clipboard.SetText(MSG_BOX)
        End Try
    End Sub
#End Region

#Region "Ricerche e verifiche"
    Public Function Ricerca_CAVO(ByVal CAVO As String) As Integer
        Try
            ' The method scans the rows the grid shows one by one, comparing upper-cased names.
            Dim max_row = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim iii = 0
            While iii <= max_row
                ' Because both sides are upper-cased, "w-0001" finds "W-0001".
                If (C1TrueDBGrid1.Item(iii, "CAVO")).ToString.ToUpper = CAVO.ToUpper Then
                    Return iii
                End If
                iii = iii + 1
            End While
            ' The result is -1 when no row matches, and also on any error, for example when CAVO
            ' is Nothing.
            Return -1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return -1
        End Try
    End Function

    ''' <summary>True when a cable of exactly that name exists; False also on error, so the numbering loops end.</summary>
    Private Function Verifica_Esistenza_Cavo(ByVal VER_CAVO As String) As Boolean
        Try
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim ds As New DataSet
            Try
                Dim da As New OleDbDataAdapter("SELECT CAVO FROM TABELLA_CAVI WHERE CAVO = ?", conn)
                da.SelectCommand.Parameters.AddWithValue("?", VER_CAVO)
                da.Fill(ds, "TMP_TABLE")
            Finally
                conn.Close()
            End Try
            ' True when at least one row came back.
            Return ds.Tables("TMP_TABLE").Rows.Count - 1 <> -1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>The highest four-digit progressive after "-W" among the cables whose CAMPO is GEN and whose
    ''' name starts with GEN and LIVELLO ("-W" and the level digit); 0 when there is none.</summary>
    Private Function Ricerca_Max_Numero_Cavo_su_Livello(ByVal CAMPO As String, ByVal GEN As String, ByVal LIVELLO As String) As Integer
        Try
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim ds As New DataSet
            Try
                ' CAMPO goes into the SQL text as a column name, since parameters take only
                ' values. The two values follow in the order of the "?" marks: the field value
                ' first, then the name pattern GEN & LIVELLO & "%".
                Dim da As New OleDbDataAdapter("SELECT CAVO FROM TABELLA_CAVI WHERE " & CAMPO & " = ? AND CAVO LIKE ?", conn)
                da.SelectCommand.Parameters.AddWithValue("?", GEN)
                da.SelectCommand.Parameters.AddWithValue("?", GEN & LIVELLO & "%")
                da.Fill(ds, "TMP_TABLE")
            Finally
                conn.Close()
            End Try

            Dim massimo As Integer = 0
            For Each riga As DataRow In ds.Tables("TMP_TABLE").Rows
                Dim nome As String = riga.Item("CAVO").ToString.ToUpper
                ' Mid is 1-based and IndexOf is 0-based, so + 3 lands on the first character after
                ' "-W". For "ABC-W0012", IndexOf gives 3 and Mid(nome, 6, 4) gives "0012", which
                ' counts as 12.
                Dim numero As String = Mid(nome, nome.IndexOf("-W") + 3, 4)
                ' Progressives shorter than four characters, or not numeric, are skipped.
                If numero.Length = 4 AndAlso IsNumeric(numero) AndAlso CInt(numero) > massimo Then massimo = CInt(numero)
            Next
            Return massimo
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return 0
        End Try
    End Function

    Private Sub Verifica_Revisioni_Cavi_Nulle()
        ' LIKE '' matches only an empty revision, and IS NULL takes the missing ones.
        If Conta_Righe("SELECT ID FROM TABELLA_CAVI WHERE REVISIONE_CAVO LIKE '' OR REVISIONE_CAVO IS NULL") <> 0 Then
            MsgBox("Warning: cables without revision please correct ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
        End If
    End Sub

    Private Sub Verifica_Revisioni_Interconnessioni_Nulle()
        If Conta_Righe("SELECT ID FROM TABELLA_INTERCONNESSIONI WHERE REVISIONE_CONNESSIONE LIKE '' OR REVISIONE_CONNESSIONE IS NULL") <> 0 Then
            MsgBox("Warning: interconnections without revision please correct ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
        End If
    End Sub

    ''' <summary>
    ''' The rows are counted by filling the whole result. On error it reports and returns 0, so the
    ''' warnings above stay silent.
    ''' </summary>
    Private Function Conta_Righe(ByVal SQL As String) As Integer
        Try
            Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim ds As New DataSet
            Try
                Dim da As New OleDbDataAdapter(SQL, conn)
                da.Fill(ds, "TMP_TABLE")
            Finally
                conn.Close()
            End Try
            Return ds.Tables("TMP_TABLE").Rows.Count
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Return 0
        End Try
    End Function
#End Region

#Region "Lunghezze e riempimenti dai percorsi"
    ''' <summary>The sum of the lengths of the trays the cable is routed in; 0 when none or on error.</summary>
    Public Function Calcolo_Lunghezza_Cavo_Percorsi(Cavo As String)
        ' No return type is declared, so it returns the Sum as the database gives it, as Object,
        ' or the Integer 0.
        Try
            Dim My_Connection As System.Data.OleDb.OleDbConnection
            Dim TMPDataSet As DataSet
            ' Grouping by cable with HAVING on that one cable gives one row with its total, or no
            ' row when the cable is routed in no tray.
            Dim Sql As String = "SELECT Sum(TABELLA_PERCORSI.LUNGHEZZA_PERCORSO) AS SommaDiLUNGHEZZA_PERCORSO FROM TABELLA_RIEMPIMENTI INNER JOIN TABELLA_PERCORSI ON TABELLA_RIEMPIMENTI.PERCORSO = TABELLA_PERCORSI.PERCORSO GROUP BY TABELLA_RIEMPIMENTI.CAVO HAVING (((TABELLA_RIEMPIMENTI.CAVO)=?));"
            ' When that setting is on, the local filling database is used instead of the project
            ' one.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If
            My_Connection.Open()
            TMPDataSet = New DataSet()
            Try
                Dim My_COMMAND = New System.Data.OleDb.OleDbDataAdapter(Sql, My_Connection)
                My_COMMAND.SelectCommand.Parameters.AddWithValue("?", Cavo)
                My_COMMAND.Fill(TMPDataSet, "TMP_TABLE")
                TMPDataSet.AcceptChanges()
            Finally
                My_Connection.Close()
            End Try
            ' A row count minus 1 other than -1 means at least one row came back.
            If TMPDataSet.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                Return TMPDataSet.Tables("TMP_TABLE").Rows(0)("SommaDiLUNGHEZZA_PERCORSO")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>Recomputes the filling of every tray the current cable is routed in ("P" tray: sum of the
    ''' diameters over the dimension; "T" conduit: sum of the cable areas over the usable section), after its
    ''' diameter changed.</summary>
    Private Sub Ricalcolo_Riempimento_Percorsi()
        ' conn is declared outside the Try so the Catch can close it.
        Dim conn As OleDbConnection = Nothing
        Try
            conn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            Dim ds As New DataSet
            ' Only the trays the current cable is routed in are recomputed; the others keep their
            ' filling.
            Dim da As New OleDbDataAdapter("SELECT TABELLA_PERCORSI.PERCORSO, TABELLA_PERCORSI.TIPO_PERCORSO, TABELLA_PERCORSI.DIMENSIONE_PERCORSO FROM TABELLA_RIEMPIMENTI INNER JOIN TABELLA_PERCORSI ON TABELLA_RIEMPIMENTI.PERCORSO = TABELLA_PERCORSI.PERCORSO WHERE TABELLA_RIEMPIMENTI.CAVO = ?", conn)
            da.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1.Columns("CAVO").Value.ToString)
            da.Fill(ds, "PERCORSI")

            For Each percorso As DataRow In ds.Tables("PERCORSI").Rows
                ' Val reads the leading number: "200 mm" gives 200, and text with no number gives
                ' 0, which is reported and skipped below.
                Dim Dimensione As Double = Val(percorso.Item("DIMENSIONE_PERCORSO").ToString)
                Dim Somma As String
                If percorso.Item("TIPO_PERCORSO").ToString = "P" Then
                    Somma = "SELECT Sum(TABELLA_CAVI.DIAMETRO_CAVO) FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO WHERE TABELLA_RIEMPIMENTI.PERCORSO = ?"
                ElseIf percorso.Item("TIPO_PERCORSO").ToString = "T" Then
                    Somma = "SELECT Sum(([DIAMETRO_CAVO]/2)*([DIAMETRO_CAVO]/2)*3.14) FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO WHERE TABELLA_RIEMPIMENTI.PERCORSO = ?"
                Else
                    ' Types other than P and T are left as they are.
                    Continue For
                End If
                If Dimensione = 0 Then
                    MsgBox("Cabletray (" & percorso.Item("PERCORSO").ToString & ") dimension not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                    Continue For
                End If
                Dim somme As New DataSet
                Dim daSomma As New OleDbDataAdapter(Somma, conn)
                daSomma.SelectCommand.Parameters.AddWithValue("?", percorso.Item("PERCORSO").ToString)
                daSomma.Fill(somme, "SOMMA")
                ' Val on the text of the sum turns a Null sum into 0.
                Dim Valore As Double = Val(somme.Tables("SOMMA").Rows(0).Item(0).ToString)
                Dim Riempimento As Double
                If percorso.Item("TIPO_PERCORSO").ToString = "P" Then
                    ' Tray example: cables of 20 and 30 in a 200 tray give 50 / 200 × 100 = 25 %.
                    Riempimento = Math.Round(Valore / Dimensione * 100, 2)
                Else
                    ' Conduit example: one cable of diameter 20 (area 314) in a conduit of
                    ' dimension 100 has a usable circle of diameter 75 (area 4415.625), giving 314
                    ' × 1.2739 / 4415.625 × 100 = 9.06 %.
                    Riempimento = Math.Round(Valore * 1.2739 / ((Dimensione * 0.75 / 2) * (Dimensione * 0.75 / 2) * 3.14) * 100, 2)
                End If
                ' The parameters go in the order of the "?" marks: the filling first, then the
                ' tray name.
                Dim aggiorna As New OleDbCommand("UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));", conn)
                aggiorna.Parameters.AddWithValue("?", Riempimento)
                aggiorna.Parameters.AddWithValue("?", percorso.Item("PERCORSO").ToString)
                aggiorna.ExecuteNonQuery()
            Next
            ' One connection serves every query and update of the loop and is closed once at the
            ' end.
            conn.Close()
        Catch ex As Exception
            If conn IsNot Nothing Then conn.Close()
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
#End Region

#Region "ROUTINE codice ZOOMER"
    ''' <summary>Scales the cable grid from the 100 % sizes Load takes (BGA_Zoom_*), so zoom steps never compound.</summary>
    Private Sub TORMEDOR_Zoom(ByVal pcnt As Single)
        Try
            ' pcnt is a factor, 1 for 100 %, so a 20-pixel base row at 1.5 becomes 30.
            C1TrueDBGrid1.RowHeight = CInt(BGA_Zoom_rowHeight * pcnt)
            C1TrueDBGrid1.RecordSelectorWidth = CInt(BGA_Zoom_recSelWidth * pcnt)
            ' The font keeps its family and takes the base size times the factor.
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            For index As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' BGA_Zoom_colWidths is indexed like the display columns and needs an entry for
                ' each one.
                C1TrueDBGrid1.Splits(0).DisplayColumns(index).Width = CInt(CType(BGA_Zoom_colWidths(index), Single) * pcnt)
            Next index
        Catch ex As Exception
            ' Errors here go to the clipboard and a plain message box, without being logged.
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
