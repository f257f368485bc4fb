' Code-behind for a form with two grids: C1TrueDBGrid1, whose data is saved to TABELLA_CAVI, and
' C1TrueDBGrid2, whose data is saved to TABELLA_RIEMPIMENTI. Its handlers save both tables, jump
' to the selected PERCORSO in the open PRJ_Tabella_RIEMPIMENTIevo_PERCORSI form, delete fill rows
' and then recalculate or mark each affected PERCORSO, highlight matching cells in the first grid,
' and set the zoom. RibbonButton8.Text is shared state: the RowColChange handler of the second
' grid writes the current PERCORSO there, and the RibbonButton8 click uses it as the search key.
' Most handlers report errors the same way: the message plus the form and method name is shown,
' logged through RegistrazioneEVENTO and copied to the clipboard.
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports C1.C1Excel

Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the letter before the given one in the sequence A B C D E F G H I L M N O P Q R S T
    ''' U V Z, which has no J, K, W, X or Y. For example "M" gives "L" and "L" gives "I". An input
    ''' outside that sequence matches no Case, including "A", "J", a multi-letter string or Nothing.
    ''' Such an input leaves the return value at its default of Nothing.
    ''' </summary>
    Public Function String_upgrade_CHAR(ByVal DATA_partial_NAME As String) As String   ' funzione che aggiorna il TIPO/MATERIALE dei percorsi
        Try
            Select Case DATA_partial_NAME
                Case "B"
                    String_upgrade_CHAR = "A"
                Case "C"
                    String_upgrade_CHAR = "B"
                Case "D"
                    String_upgrade_CHAR = "C"
                Case "E"
                    String_upgrade_CHAR = "D"
                Case "F"
                    String_upgrade_CHAR = "E"
                Case "G"
                    String_upgrade_CHAR = "F"
                Case "H"
                    String_upgrade_CHAR = "G"
                Case "I"
                    String_upgrade_CHAR = "H"
                Case "L"
                    String_upgrade_CHAR = "I"
                Case "M"
                    String_upgrade_CHAR = "L"
                Case "N"
                    String_upgrade_CHAR = "M"
                Case "O"
                    String_upgrade_CHAR = "N"
                Case "P"
                    String_upgrade_CHAR = "O"
                Case "Q"
                    String_upgrade_CHAR = "P"
                Case "R"
                    String_upgrade_CHAR = "Q"
                Case "S"
                    String_upgrade_CHAR = "R"
                Case "T"
                    String_upgrade_CHAR = "S"
                Case "U"
                    String_upgrade_CHAR = "T"
                Case "V"
                    String_upgrade_CHAR = "U"
                Case "Z"
                    String_upgrade_CHAR = "V"
            End Select
        Catch ex As Exception
            ' The function result is already Nothing on failure, matching the value for an
            ' unmatched letter, so callers cannot tell the two cases apart.
            String_upgrade_CHAR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves pending edits of both grids: the TABELLA_CAVI dataset first, then the
    ''' TABELLA_RIEMPIMENTI dataset. The save button is disabled only when both saves complete. If
    ''' the first Update throws, the second table is not saved and the button stays enabled.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' DoEvents lets the UI repaint before the wait cursor is shown and the database work
            ' starts.
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits the value still being edited in the bound grid into the dataset.
            ' Without it, GetChanges would not see the last edit, and that edit would not be
            ' saved.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when the dataset has no added, modified or deleted rows,
            ' so an unchanged table causes no database round trip.
            If IsNothing(BGA_dataset.GetChanges) = False Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                ' With AcceptChangesDuringUpdate set, the rows that were written go back to
                ' Unchanged. A second click therefore finds nothing to save.
                BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Same commit-then-check sequence as above, applied to the fill table behind the
            ' second grid.
            BindingSource2.EndEdit()
            If IsNothing(BGA_dataset_db2.GetChanges) = False Then
                BGA_dataadapter_db2.AcceptChangesDuringUpdate = True
                BGA_dataadapter_db2.Update(BGA_dataset_db2, "TABELLA_RIEMPIMENTI")
                BGA_dataadapter_db2.UpdateCommand = BGA_builder_db2.GetUpdateCommand()
            End If
            Me.ToolStripButton1.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A new StackFrame taken here reports the method that contains the handler, so the
            ' logged text names the event handler that failed.
            Dim CurrentMethod As MethodBase = New StackFrame().GetMethod()
            Dim ERROR_Description As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            Clipboard.SetText(ERROR_Description)
            MsgBox(ERROR_Description, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ERROR_Description)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the grid of the PERCORSI form to the row whose PERCORSO matches RibbonButton8.Text.
    ''' The search runs only when a form with that name is in Application.OpenForms. A search result
    ''' of -1 shows a not-found message. A result of 0 leaves that grid unchanged. Any other result
    ''' becomes the grid's current row.
    ''' </summary>
    Private Sub RibbonButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton8.Click
        Try
            Dim indice As Integer
            ' The loop keeps going after a match, but forms in OpenForms have one name each in
            ' normal use, so the navigation usually runs once.
            For indice = 0 To Application.OpenForms.Count - 1 Step +1
                Select Case Application.OpenForms.Item(indice).Name.ToString
                    Case "PRJ_Tabella_RIEMPIMENTIevo_PERCORSI"
                        ' Ricerca_PERCORSO is called again for each comparison and for the
                        ' assignment, so the same search runs up to three times per click.
                        If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(RibbonButton8.Text) <> 0 Then
                            If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(RibbonButton8.Text) <> -1 Then
                                PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Row = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(RibbonButton8.Text)
                            Else
                                MsgBox("Current cabletray not found in active list ...", MsgBoxStyle.Information, "Pelrerio Info")
                            End If
                        End If
                End Select
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim CurrentMethod As MethodBase = New StackFrame().GetMethod()
            Dim ERROR_Description As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(ERROR_Description, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ERROR_Description)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_Description)
        End Try
    End Sub

    ''' <summary>
    ''' An empty handler: clicking the second grid does nothing by itself, and row changes are
    ''' handled in RowColChange.
    ''' </summary>
    Private Sub C1TrueDBGrid2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid2.Click
        Exit Sub
    End Sub

    ''' <summary>
    ''' Keeps RibbonButton8.Text equal to the PERCORSO of the current row in the second grid. The
    ''' RibbonButton8 click handler and the user both rely on this value.
    ''' </summary>
    Private Sub C1TrueDBGrid2_RowColChange(ByVal sender As Object, ByVal e As RowColChangeEventArgs) Handles C1TrueDBGrid2.RowColChange
        Try
            ' Rows.Count - 1 is -1 only when the split has no rows. In that case the handler exits
            ' before reading a column value that does not exist.
            Dim livello As Integer = C1TrueDBGrid2.Splits(0).Rows.Count - 1
            If livello = -1 Then Exit Sub
            RibbonButton8.Text = C1TrueDBGrid2.Columns.Item("PERCORSO").Value.ToString
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim CurrentMethod As MethodBase = New StackFrame().GetMethod()
            Dim ERROR_Description As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(ERROR_Description, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ERROR_Description)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_Description)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes fill rows from the current row of the second grid to the last row, saving after each
    ''' removal. Each affected PERCORSO is then handled in one of two ways, chosen by CheckBox1 on
    ''' the PERCORSI form: its fill value is recalculated, or it is flagged with MARKER. Last, the
    ''' length of the current cable in the first grid is recalculated and the grid data is
    ''' refreshed.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim ROW_riempimento As Integer = Me.C1TrueDBGrid2.Row
            Dim livello_percorsi As Integer = Me.C1TrueDBGrid2.Splits(0).Rows.Count - 1
            ' The loop runs livello_percorsi - ROW_riempimento + 1 times, and each pass removes
            ' whichever row is current at that moment. For example, with five rows (indexes 0–4)
            ' and row 2 current, it runs three passes. An exception in any pass jumps to the outer
            ' Catch and skips the remaining passes and the final recalculation.
            For I_RCB = ROW_riempimento To livello_percorsi Step +1
                ' The PERCORSO is read before RemoveAt, while the row still exists. It is the key
                ' used afterwards to find the PERCORSO record to update.
                Dim RCB_PERCORSO As String = C1TrueDBGrid2.Columns.Item("PERCORSO").Value.ToString
                ' These values are reset to Nothing on every pass, so a value loaded for one
                ' PERCORSO cannot carry over to the next.
                Dim RCB_RIEMPIMENTO_PERCORSO As String = Nothing
                Dim RCB_TIPO_PERCORSO As String = Nothing
                Dim RCB_DIMENSIONE_PERCORSO As String = Nothing
                Dim RCB_LUNGHEZZA_PERCORSO As String = Nothing
                Dim RCB_LIVELLO_PERCORSO As String = Nothing
                BindingSource2.RemoveAt(Me.C1TrueDBGrid2.Row)
                ' The removal is written through Update_DataBASE_RIEMPIMENTI before the related
                ' PERCORSO is recalculated or marked.
                Call Update_DataBASE_RIEMPIMENTI()
                ' ROW_percorso is the row of this PERCORSO in the grid of the PERCORSI form, or -1
                ' when that grid does not list it. A value of -1 switches both branches below to
                ' direct database access.
                Dim ROW_percorso As Integer = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(RCB_PERCORSO)
                If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.CheckBox1.Checked = True Then
                    If ROW_percorso <> -1 Then
                        RCB_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "PERCORSO").ToString
                        RCB_RIEMPIMENTO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "RIEMPIMENTO_PERCORSO").ToString
                        ' TIPO_PERCORSO is upper-cased here before it is passed to the
                        ' recalculation. The database branch below passes it as stored.
                        RCB_TIPO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "TIPO_PERCORSO").ToString.ToUpper
                        RCB_DIMENSIONE_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "DIMENSIONE_PERCORSO").ToString
                        RCB_LUNGHEZZA_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "LUNGHEZZA_PERCORSO").ToString
                        RCB_LIVELLO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "LIVELLO_PERCORSO").ToString

                        ' The result of Ricalcolo_Riempimento is written straight into the
                        ' RIEMPIMENTO_PERCORSO cell of the other form's grid, and Update_DataBASE
                        ' then saves that form.
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "RIEMPIMENTO_PERCORSO") = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento(RCB_PERCORSO, RCB_RIEMPIMENTO_PERCORSO, RCB_TIPO_PERCORSO, RCB_DIMENSIONE_PERCORSO, RCB_LUNGHEZZA_PERCORSO, RCB_LIVELLO_PERCORSO)
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                    Else
                        ' OleDb binds parameters by position, so the single "?" takes the one
                        ' value added below. Its name is ignored.
                        Dim STR_query_percorso As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID"
                        Dim ERP_dataconnection_percorso As System.Data.OleDb.OleDbConnection
                        ' ProjectNAME_NETWORK_LocalFILLING chooses which of the two configured
                        ' connection strings is used. The same choice appears in the MARKER
                        ' branch.
                        If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                            ERP_dataconnection_percorso = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                        Else
                            ERP_dataconnection_percorso = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                        End If
                        ERP_dataconnection_percorso.Open()
                        ' The inner Try/Finally closes the connection even when Fill or the
                        ' recalculation throws. The exception itself still reaches the outer
                        ' Catch.
                        Try
                            Dim ERP_dataset_percorso As System.Data.DataSet = New System.Data.DataSet
                            Dim ERP_dataadapter_percorso As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(STR_query_percorso, ERP_dataconnection_percorso)
                            ERP_dataadapter_percorso.SelectCommand.Parameters.AddWithValue("?", RCB_PERCORSO)
                            ERP_dataadapter_percorso.Fill(ERP_dataset_percorso, "TMP_TABLE")
                            ' The test is true when the query returned at least one row. Only the
                            ' first row is used, which is the lowest ID because of ORDER BY ID.
                            If ERP_dataset_percorso.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                                RCB_PERCORSO = ERP_dataset_percorso.Tables("TMP_TABLE").Rows(0)("PERCORSO").ToString
                                RCB_RIEMPIMENTO_PERCORSO = ERP_dataset_percorso.Tables("TMP_TABLE").Rows(0)("RIEMPIMENTO_PERCORSO").ToString
                                RCB_TIPO_PERCORSO = ERP_dataset_percorso.Tables("TMP_TABLE").Rows(0)("TIPO_PERCORSO").ToString
                                RCB_DIMENSIONE_PERCORSO = ERP_dataset_percorso.Tables("TMP_TABLE").Rows(0)("DIMENSIONE_PERCORSO").ToString
                                RCB_LUNGHEZZA_PERCORSO = ERP_dataset_percorso.Tables("TMP_TABLE").Rows(0)("LUNGHEZZA_PERCORSO").ToString
                                RCB_LIVELLO_PERCORSO = ERP_dataset_percorso.Tables("TMP_TABLE").Rows(0)("LIVELLO_PERCORSO").ToString

                                ' When the PERCORSO is not in the other form's grid, the
                                ' recalculation goes through Ricalcolo_Riempimento_Percorso with
                                ' the values read from the table.
                                Call PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento_Percorso(RCB_PERCORSO, RCB_RIEMPIMENTO_PERCORSO, RCB_TIPO_PERCORSO, RCB_DIMENSIONE_PERCORSO, RCB_LUNGHEZZA_PERCORSO, RCB_LIVELLO_PERCORSO)
                            End If
                        Finally
                                ERP_dataconnection_percorso.Close()
                        End Try
                    End If
                Else
                    ' With CheckBox1 unchecked, the PERCORSO is not recalculated. It is only
                    ' flagged with MARKER = True: in the other form's grid when listed there,
                    ' otherwise directly in TABELLA_PERCORSI.
                    If ROW_percorso <> -1 Then
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(ROW_percorso, "MARKER") = True
                        ' Enabling the other form's save button signals that its data has changed.
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.ToolStripButton1.Enabled = True
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                    Else
                        ' This UPDATE sets MARKER on every TABELLA_PERCORSI row with this
                        ' PERCORSO, not only the first one.
                        Dim RCBc1query As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "
                        Dim RCBc1conn As System.Data.OleDb.OleDbConnection = Nothing
                        If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                            RCBc1conn = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                        Else
                            RCBc1conn = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                        End If

                        RCBc1conn.Open()
                        Try
                            Dim RCBc1command As New OleDbCommand(RCBc1query, RCBc1conn)
                            RCBc1command.Parameters.AddWithValue("?", RCB_PERCORSO)
                            RCBc1command.ExecuteNonQuery()
                        Finally
                                RCBc1conn.Close()
                        End Try
                    End If
                End If
            Next I_RCB
            ' Runs once after the loop, with the CAVO of the current row in the first grid, and
            ' then refreshes the grids.
            Call RICALCOLO_LUNGHEZZA_CAVO(C1TrueDBGrid1.Columns.Item("CAVO").Value.ToString)
            Call Aggiorna_Dati_Griglia()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim CurrentMethod As MethodBase = New StackFrame().GetMethod()
            Dim ERROR_Description As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(ERROR_Description, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ERROR_Description)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_Description)
        End Try
    End Sub

    ''' <summary>
    ''' Highlights cells in the first grid through regex cell styles. When the button is pressed,
    ''' cells matching the current cell's value become bold black on yellow. When it is released,
    ''' that highlight is removed, and column 2 is styled bold black on lime green for cells
    ''' matching the pattern "C.Evo".
    ''' </summary>
    Private Sub RibbonToggleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonToggleButton1.Click
        Try
            If RibbonToggleButton1.Pressed = True Then
                ' The old highlights on columns 0 and 2 are cleared before the new style is added,
                ' so repeated presses do not stack.
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)        ' cancellazione colonna CONTATORE
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)        ' cancellazione colonna CAVO

                Dim selStyle As C1.Win.C1TrueDBGrid.Style
                selStyle = New C1.Win.C1TrueDBGrid.Style()
                ' The bold font is built from the default font of the new Style, so only the
                ' weight changes.
                Dim font_needed As New Font(selStyle.Font, FontStyle.Bold)
                selStyle.Font = font_needed
                selStyle.BackColor = Global.System.Drawing.Color.Yellow
                selStyle.ForeColor = Global.System.Drawing.Color.Black

                Dim STR_testo_ricerca As String = Nothing
                ' The current cell's value becomes a regex pattern. The characters + - ( ) . are
                ' wrapped in brackets so they match literally. For example, 1.5(A) becomes
                ' 1[\.]5[(]A[)].
                STR_testo_ricerca = Me.C1TrueDBGrid1.Columns.Item(Me.C1TrueDBGrid1.Col).Value.ToString
                STR_testo_ricerca = Replace(STR_testo_ricerca, "+", "[+]")
                STR_testo_ricerca = Replace(STR_testo_ricerca, "-", "[-]")
                STR_testo_ricerca = Replace(STR_testo_ricerca, "(", "[(]")
                STR_testo_ricerca = Replace(STR_testo_ricerca, ")", "[)]")
                STR_testo_ricerca = Replace(STR_testo_ricerca, ".", "[\.]")

                ' For column 0, the style is limited to display column 0 of split 0. For any other
                ' column, it is added to the whole grid, so matches are marked in every column.
                If Me.C1TrueDBGrid1.Col = 0 Then
                    Me.C1TrueDBGrid1.Splits(0).DisplayColumns(0).AddRegexCellStyle(CellStyleFlag.AllCells, selStyle, STR_testo_ricerca)
                    Me.C1TrueDBGrid1.Refresh()
                Else
                    Me.C1TrueDBGrid1.AddRegexCellStyle(CellStyleFlag.AllCells, selStyle, STR_testo_ricerca)
                    Me.C1TrueDBGrid1.Refresh()
                End If
                ' The button text shows which value is highlighted; it is built from the raw
                ' value, not the escaped pattern.
                Me.RibbonToggleButton1.Text = "M.: " & Me.C1TrueDBGrid1.Columns.Item(Me.C1TrueDBGrid1.Col).Value.ToString
            Else
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)        ' cancellazione colonna CONTATORE
                Me.C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)                                    ' cancellazione evidenziazione cce 

                Dim selStyle As C1.Win.C1TrueDBGrid.Style
                selStyle = New C1.Win.C1TrueDBGrid.Style()
                Dim font_needed As New Font(selStyle.Font, FontStyle.Bold)
                selStyle.Font = font_needed
                selStyle.BackColor = Global.System.Drawing.Color.LimeGreen
                selStyle.ForeColor = Global.System.Drawing.Color.Black

                ' In "C.Evo" the dot is a regex wildcard, so it matches any single character in
                ' that position.
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, selStyle, "C.Evo")
                Me.C1TrueDBGrid1.Refresh()
                Me.RibbonToggleButton1.Text = "Marker"
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim CurrentMethod As MethodBase = New StackFrame().GetMethod()
            Dim ERROR_Description As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            Clipboard.SetText(ERROR_Description)
            MsgBox(ERROR_Description, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ERROR_Description)
        End Try
    End Sub

    ''' <summary>
    ''' The zoom handlers work like radio buttons: each checks its own menu item, unchecks the other
    ''' eight and passes its factor to BGA_Zoom. Here the factor is 1, for 100%.
    ''' </summary>
    Private Sub Zoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = True
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            Call BGA_Zoom(1)
        Catch ex As Exception
            ' The zoom handlers only show and copy the bare message; they do not add the method
            ' name and do not log through RegistrazioneEVENTO.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The factor is 0.5, for 50%. The ! suffix makes it a Single literal.
    ''' </summary>
    Private Sub Zoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        Try
            Zoom50.Checked = True
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            Call BGA_Zoom(0.5!)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The factor is 0.6, for 60%, passed as a Single.
    ''' </summary>
    Private Sub Zoom60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom60.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = True
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            Call BGA_Zoom(0.6!)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The factor is 0.7, for 70%, passed as a Single.
    ''' </summary>
    Private Sub Zoom70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom70.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = True
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            Call BGA_Zoom(0.7!)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The factor is 0.8, for 80%, passed as a Single.
    ''' </summary>
    Private Sub Zoom80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom80.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = True
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            Call BGA_Zoom(0.8!)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The factor is 0.9, for 90%, passed as a Single.
    ''' </summary>
    Private Sub Zoom90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom90.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = True
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            Call BGA_Zoom(0.9!)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
