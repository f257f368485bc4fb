' Manages a form that edits cable rows and their route fillings through two OleDb adapter and
' dataset pairs, one for TABELLA_CAVI and one for TABELLA_RIEMPIMENTI, which Update_DataBASE and
' Update_DataBASE_RIEMPIMENTI save back. Aggiorna_Dati_Griglia stores the current grid row's cable
' in My.Settings.USER_CABLE, and BeforeColUpdate later reads that value to recompute the total
' length. Ricalcolo_Riempimento_Percorso sums the diameters or areas of the cables joined to a
' route, turns the sum into a fill percentage and writes it to TABELLA_PERCORSI on its own
' short-lived connections. Search helpers return a grid row index or -1, and the handlers report
' failures through a message box, the event log and the clipboard.
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adapter, dataset and command builder for TABELLA_CAVI; they must be assigned before
    ''' Update_DataBASE runs, otherwise the save fails inside its Try and is only reported.
    ''' </summary>
    Private BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Private BGA_dataset As System.Data.DataSet
    Private BGA_builder As System.Data.OleDb.OleDbCommandBuilder
    'BISOGNA DICHIARARLI PRIMA DELLA FORMDEF 
    Private BGA_dataadapter_db2 As System.Data.OleDb.OleDbDataAdapter
    Private BGA_dataset_db2 As System.Data.DataSet
    Private BGA_builder_db2 As System.Data.OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Saves TABELLA_CAVI edits; DoEvents first lets pending UI messages finish before the wait
    ''' cursor appears.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'Save the Revisions Project
            '********************************************************************
            'modifica da soslituire bindingnavigator1 con bindingsource1
            BindingSource1.EndEdit()
            ' EndEdit above must come first, so the row still being edited counts as a change;
            ' with no changes GetChanges returns Nothing and the database is not touched.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                ' Accepting changes during Update marks the saved rows unchanged, so the next
                ' GetChanges call returns Nothing unless the user edits again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                ' The adapter uses the builder's generated INSERT, UPDATE and DELETE commands for
                ' each added, modified or deleted row of the TABELLA_CAVI table.
                BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The new StackFrame names the method running this handler, so the message reads like
            ' "error text (form name - Update_DataBASE)"; the same text goes to the message box,
            ' the event log and the clipboard.
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
            Clipboard.Clear()
            Clipboard.SetText(MSG_BOX)
        End Try
    End Sub
    ''' <summary>
    ''' Same save sequence as Update_DataBASE, applied through BindingSource2 and the second adapter
    ''' to TABELLA_RIEMPIMENTI.
    ''' </summary>
    Public Sub Update_DataBASE_RIEMPIMENTI()
        Try
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'Save the Revisions Project
            '********************************************************************
            'modifica da soslituire bindingnavigator1 con bindingsource1
            BindingSource2.EndEdit()
            If Not IsNothing(BGA_dataset_db2.GetChanges()) Then
                BGA_dataadapter_db2.AcceptChangesDuringUpdate = True
                BGA_dataadapter_db2.Update(BGA_dataset_db2, "TABELLA_RIEMPIMENTI")
                BGA_dataadapter_db2.UpdateCommand = BGA_builder_db2.GetUpdateCommand
            End If

            Me.Cursor = Cursors.Default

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
    ''' <summary>
    ''' Copies the current row's cable name into My.Settings.USER_CABLE and shows its data in the
    ''' ribbon; BeforeColUpdate relies on that setting matching the row being edited.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            'INVIO DATI ALLA MAIN FORM 
            '************************************************************************************************************
            My.Settings.USER_CABLE = (C1TrueDBGrid1.Columns("CAVO").Value).ToString
            RibbonButton1.Text = My.Settings.USER_CABLE
            ' Row and Col are zero-based, so the first cell shows as "Row 1" and "Col 1".
            RibbonLabel1.Text = "Row " & (C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & (C1TrueDBGrid1.Col + 1)
            RibbonLabel3.Text = "Iniatial len.: " & (C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value).ToString
            RibbonLabel4.Text = "Final len.: " & (C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value).ToString
            RibbonLabel5.Text = "Totale len.: " & (C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value).ToString
            'INVIO DATI ALLA MAIN FORM
            '************************************************************************************************************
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
    ''' <summary>
    ''' Recomputes one route's fill percentage from the cables assigned to it in TABELLA_RIEMPIMENTI
    ''' and writes it to TABELLA_PERCORSI; the incoming Riempimento_Percorso only serves as a
    ''' working variable for the formatted result.
    ''' </summary>
    Private Sub Ricalcolo_Riempimento_Percorso(Percorso As String, Riempimento_Percorso As String, Tipo_Percorso As String, Dimensione_Percorso As String, Lunghezza_Percorso As String)
        Dim Dim2 As OleDb.OleDbConnection = Nothing
        Dim Dim3 As OleDb.OleDbConnection = Nothing
        Try
            ' A dimension or length of exactly "0" stops with a message before any query; an empty
            ' value is caught by the test below instead, and then nothing happens.
            If Dimensione_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") dimension not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If
            If Lunghezza_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") length not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If
            ' Only type "P" and type "T" are computed; any other type leaves the stored fill value
            ' unchanged.
            If Percorso <> "" And
               Tipo_Percorso <> "" And
               Dimensione_Percorso <> "" And
               Lunghezza_Percorso <> "" Then
                '*************************************************************************************************************************
                'SERIE DI VALUTAZIONI PER CALCOLO PERCEZUALE VASSOI O TUBO 
                '*************************************************************************************************************************
                If Tipo_Percorso = "P" Then
                    ' OleDb parameters are matched by position, so the single ? receives Percorso
                    ' whatever name it is given; the LEFT JOIN with GROUP BY yields at most one
                    ' summed row for the route.
                    Dim QRY_STRING As String = "SELECT Sum(TABELLA_CAVI.DIAMETRO_CAVO) AS SommaDiDIAMETRO_CAVO FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"
                    ' The same setting chooses between the local filling connection string and the
                    ' project one for every query in this method.
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                        Dim2 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        Dim2 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    Dim2.Open()
                    Dim ds5 As New DataSet
                    Dim ad5 As New OleDb.OleDbDataAdapter(QRY_STRING, Dim2)
                    ad5.SelectCommand.Parameters.AddWithValue("@PERCORSO", Percorso)
                    ad5.Fill(ds5, "TMP_TABLE")
                    ds5.AcceptChanges()
                    Dim2.Close()
                    Dim NCONT_temp As Double = 0
                    ' No row means no TABELLA_RIEMPIMENTI entries for this route, so the sum stays
                    ' 0 and the route is written as 0.00 percent.
                    If ds5.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        ' Format rounds the sum to two decimals, and the resulting text is
                        ' converted back to Double on assignment.
                        NCONT_temp = Format(Val((ds5.Tables("TMP_TABLE").Rows(0)(0))), "0.00")
                    End If
                    ' Type "P" divides the summed diameters by the dimension: cables 10, 12 and 8
                    ' on a route of dimension 200 give 30 / 200 * 100 = 15.00.
                    Riempimento_Percorso = Format((NCONT_temp / CDbl(Dimensione_Percorso)) * 100, "0.00")
                    'AGGIORNAMENTO DELL'OCCUPAZIONE DEL PERCORSO IN TABELLA 
                    '*************************************************************************************************************************
                    Dim QRY_STRING1 As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                        Dim3 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        Dim3 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    Dim3.Open()
                    Dim UPDATE_CMD_TABELLA_PERCORSI As New OleDb.OleDbCommand(QRY_STRING1, Dim3)
                    ' Parameters must be added in the order of the ? marks: the fill value first,
                    ' then the route name for the WHERE clause.
                    UPDATE_CMD_TABELLA_PERCORSI.Parameters.AddWithValue("@RIEMPIMENTO_PERCORSO", CDbl(Riempimento_Percorso))
                    UPDATE_CMD_TABELLA_PERCORSI.Parameters.AddWithValue("@PERCORSO", Percorso)
                    UPDATE_CMD_TABELLA_PERCORSI.ExecuteNonQuery()
                    Dim3.Close()
                    'AGGIORNAMENTO DELL'OCCUPAZIONE DEL PERCORSO IN TABELLA
                    '*************************************************************************************************************************
                End If
                If Tipo_Percorso = "T" Then
                    ' The slash is floating division in Access SQL, so each radius keeps its
                    ' fraction. Example: diameter 15 gives 7.5*7.5*3.14 = 176.63.
                    Dim QRY_STRING As String = "SELECT Sum(([DIAMETRO_CAVO]/2)*([DIAMETRO_CAVO]/2)*3.14) AS SommaDiSUPERFICI_CAVO " &
                                               " FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                        Dim2 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        Dim2 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    Dim2.Open()
                    Dim ds5 As New DataSet
                    Dim ad5 As New OleDb.OleDbDataAdapter(QRY_STRING, Dim2)
                    ad5.SelectCommand.Parameters.AddWithValue("@PERCORSO", Percorso)
                    ad5.Fill(ds5, "TMP_TABLE")
                    ds5.AcceptChanges()
                    Dim2.Close()
                    Dim NCONT_temp As Double = 0
                    If ds5.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        NCONT_temp = Format(Val((ds5.Tables("TMP_TABLE").Rows(0)(0))), "0.00")
                    End If
                    ' Type "T": with an area sum of 176.63 and dimension 40, the divisor is
                    ' (40*0.75/2)^2*3.14 = 706.5, and 176.63*1.2739 / 706.5 * 100 gives 31.85.
                    Riempimento_Percorso = Format(((NCONT_temp * 1.2739) / (((CDbl(Dimensione_Percorso) * 0.75 / 2) * (CDbl(Dimensione_Percorso) * 0.75 / 2) * 3.14))) * 100, "0.00")
                    'AGGIORNAMENTO DELL'OCCUPAZIONE DEL PERCORSO IN TABELLA 
                    '*************************************************************************************************************************
                    Dim QRY_STRING1 As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                        Dim3 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        Dim3 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    Dim3.Open()
                    Dim UPDATE_CMD_TABELLA_PERCORSI As New OleDb.OleDbCommand(QRY_STRING1, Dim3)
                    UPDATE_CMD_TABELLA_PERCORSI.Parameters.AddWithValue("@RIEMPIMENTO_PERCORSO", CDbl(Riempimento_Percorso))
                    UPDATE_CMD_TABELLA_PERCORSI.Parameters.AddWithValue("@PERCORSO", Percorso)
                    UPDATE_CMD_TABELLA_PERCORSI.ExecuteNonQuery()
                    Dim3.Close()
                    'AGGIORNAMENTO DELL'OCCUPAZIONE DEL PERCORSO IN TABELLA
                    '*************************************************************************************************************************
                End If
            End If
        Catch ex As Exception
            ' Either connection may still be open if a query failed, so both are closed here;
            ' closing an already closed connection does no harm.
            If Dim2 IsNot Nothing Then Dim2.Close()
            If Dim3 IsNot Nothing Then Dim3.Close()
            Me.Cursor = Cursors.Default
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
            Clipboard.Clear()
            Clipboard.SetText(MSG_BOX)
        End Try
    End Sub
    ''' <summary>
    ''' Case-insensitive prefix search on column 0 of C1TrueDBGrid1; returns the first matching row
    ''' index or -1.
    ''' </summary>
    Private Function Ricerca_STRINGA_C1GRID(ByVal Stringa_C1GRID As String)
        Try
            Dim max_row As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim iii As Integer = 0
            Me.Cursor = Cursors.WaitCursor

            Do While iii <= max_row
                ' Each row checked becomes the grid's current row, so on a match the grid stays on
                ' that row, and with no match it ends on the last row.
                C1TrueDBGrid1.Row() = iii
                ' If a cell's text is shorter than the search string, Substring throws, and the
                ' catch ends the whole search with -1; an empty search string matches row 0.
                If (C1TrueDBGrid1.Item(iii, 0)).ToString.Substring(0, Stringa_C1GRID.Length).ToUpper = Stringa_C1GRID.ToUpper Then
                    Exit Do
                End If
                iii = iii + 1
            Loop
            Me.Cursor = Cursors.Default
            If iii <= max_row Then Return iii
            Return -1
        Catch ex As Exception
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Exact case-insensitive match on the PERCORSO column of C1TrueDBGrid2; unlike the prefix
    ''' search, it leaves the current row unchanged.
    ''' </summary>
    Public Function Ricerca_PERCORSO(ByVal PERCORSO As String)
        Try
            Dim max_row = C1TrueDBGrid2.Splits(0).Rows.Count - 1
            Dim iii = 0
            If max_row <> -1 Then
                While iii <= max_row
                    If (C1TrueDBGrid2.Item(iii, "PERCORSO")).ToString.ToUpper = PERCORSO.ToUpper Then
                        Return iii
                    End If
                    iii = iii + 1
                End While
                Return -1
            Else
                Return -1
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Same exact match as Ricerca_PERCORSO, on the CAVO column of C1TrueDBGrid1.
    ''' </summary>
    Public Function Ricerca_CAVO(ByVal CAVO As String)
        Try
            Dim max_row = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim iii = 0
            If max_row <> -1 Then
                While iii <= max_row
                    If (C1TrueDBGrid1.Item(iii, "CAVO")).ToString.ToUpper = CAVO.ToUpper Then
                        Return iii
                    End If
                    iii = iii + 1
                End While
                Return -1
            Else
                Return -1
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the first row by ID that LIKE matches has exactly the given route
    ''' name; any exception also returns True, so callers treat an error as an existing route.
    ''' </summary>
    Private Function VERIFICA_ESISTENZA_PERCORSO(ByVal VER_PERCORSO As String)
        Try
            Dim QRY_SELECT As String = "  Select * From TABELLA_PERCORSI WHERE PERCORSO LIKE ? ORDER BY ID"
            Dim Dim1 As OleDb.OleDbConnection
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                Dim1 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                Dim1 = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If
            Dim1.Open()
            Dim ds1 = New DataSet
            Dim ad1 As New OleDb.OleDbDataAdapter(QRY_SELECT, Dim1)
            ' With LIKE, wildcard characters in VER_PERCORSO act as patterns, which is why the
            ' first row's name is compared again below.
            ad1.SelectCommand.Parameters.AddWithValue("@PERCORSO", VER_PERCORSO)
            ' ottiene solo i campi più le chiavi primarie   
            ad1.Fill(ds1, "TMP_TABLE")
            If ds1.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                If ds1.Tables("TMP_TABLE").Rows(0).Item("PERCORSO") = VER_PERCORSO Then
                    Dim1.Close()
                    Return True
                End If
                Dim1.Close()
                Return False
            Else
                Dim1.Close()
                Return False
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return True
        End Try
    End Function
    '*************************************************************************************
    Private Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            ' Export is left entirely to the grid's own ExportTo; failures get the usual report.
            C1TrueDBGrid1.ExportTo()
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

    ''' <summary>
    ''' Visualizzazione dei filtri
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            ' Checked is read before it is flipped at the end: unchecked turns on the multi-select
            ' filter dropdown for every column, and checked turns it off.
            For ind = 0 To C1TrueDBGrid1.Columns.Count - 1
                If ToolStripMenuItem1.Checked = False Then
                    C1TrueDBGrid1.Columns(ind).FilterDropdown = True
                    C1TrueDBGrid1.Columns(ind).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(ind).FilterDropdown = False
                    C1TrueDBGrid1.Columns(ind).FilterMultiSelect = False
                End If
            Next
            ToolStripMenuItem1.Checked = Not ToolStripMenuItem1.Checked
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

    Private Sub ViewAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            ' The two Verifica_Modifiche calls run before the reload below replaces the grid's
            ' data.
            Application.DoEvents()
            Verifica_Modifiche_DataBASE_RIEMPIMENTI()
            Verifica_Modifiche_DataBASE_CAVI()
            Me.Cursor = Cursors.WaitCursor
            ' Clearing each column's filter text first means the reloaded rows are not filtered by
            ' the grid.
            For ind = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(ind).FilterText = ""
                C1TrueDBGrid1.Columns(ind).FilterApplyText = False
            Next
            Dim QRY_STRING As String = "SELECT * FROM TABELLA_CAVI "
            ' AGGIUNTA 25-08-2016 ESCLUSIONE DEI CAVI DI TIPO BRIDGE (FILTRO QRY) 		
            QRY_STRING = QRY_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "
            'FINE AGGIUNTA 	
            If My.Settings.ProjectNAME_NETWORK_VERSION Then
                ' The board setting is split on "|": "QA|M1" filters QUADRO_RIFERIMENTO LIKE 'QA'
                ' and DA_MORSETTIERA LIKE 'M1', a value with no "|" filters the board only, and
                ' any third part is ignored.
                Dim xx() As String = Split(My.Settings.User_NETWORK_board, "|")
                If xx.Count - 1 > 0 Then
                    ' Doubling each single quote keeps a value such as O'X inside its SQL string
                    ' literal.
                    QRY_STRING = QRY_STRING & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & xx(0).ToString.Replace("'", "''") & "' AND TABELLA_CAVI.DA_MORSETTIERA LIKE '" & xx(1).ToString.Replace("'", "''") & "' "
                Else
                    QRY_STRING = QRY_STRING & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & My.Settings.User_NETWORK_board.Replace("'", "''") & "' "
                End If
            End If
            ' The ORDER BY clause comes from QRY_STRING_Order, so the field must hold a valid
            ' column list before this runs.
            QRY_STRING = QRY_STRING & "ORDER BY " & QRY_STRING_Order
            Call Load_DataBASE(QRY_STRING)
            Me.Cursor = Cursors.Default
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

    ''' <summary>
    ''' Opens the routes form docked beside this one; if a form with that name is already open,
    ''' nothing changes.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            ' PUNTO INDUCTION RAPIDA SENZA DOPPI CLICK E DOPPIE VERIFICHE
            '*****************************************************************************
            For i As Integer = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms(i).Name.ToString = "PRJ_Tabella_RIEMPIMENTIevo_PERCORSI" Then
                    Exit Sub
                End If
            Next
            '*****************************************************************************
            Dim W_PRJ_Dim As Integer = Size.Width
            Dim H_PRJ_Dim As Integer = Size.Height
            ' The size before narrowing is kept in the hidden DimW and DimH controls.
            DimW.Text = W_PRJ_Dim
            DimW.Visible = False
            DimH.Text = H_PRJ_Dim
            DimH.Visible = False
            ' This form keeps 3/5 of its width, and the panel takes the other 2/5 to its right at
            ' full height. Example: width 1000 gives 600 here and 400 for the panel, 600 to the right
            ' of this form's left edge.
            ' The / result is rounded to Integer, so 1001 gives 601.
            Size = New Size(W_PRJ_Dim / 5 * 3, Height)
            ' The default form instance is shown in the same MDI parent, and it is positioned and
            ' sized after Show.
            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.MdiParent = MdiParent
            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Show()
            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Location = New Point(Location.X + W_PRJ_Dim / 5 * 3, Location.Y)
            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Size = New Size(W_PRJ_Dim / 5 * 2, H_PRJ_Dim)
            ToolStripButton4.Enabled = True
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


    '************************************************************************************************************
    'GESTIONE KEY PRESS
    '************************************************************************************************************
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        ' Runs before an edited cell is committed; editing any field except the revision, check
        ' and note fields stamps the current revision from My.Settings.REV_tc.
        Try
            'CARICA LA REVISIONE SE MODIFICATO QUALCOSA SALVO IL CAMPO NOTE ED IL CAMPO CHECK
            If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString <> "REVISIONE_CAVO" And
               C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString <> "CHECK_CAVO" And
               C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString <> "NOTE_CAVO" Then
                C1TrueDBGrid1.Columns("REVISIONE_CAVO").Value = My.Settings.REV_tc
            End If
            If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString = "LUNGHEZZA_INIZIALE" Then
                ' Total length is initial plus final plus the route length for USER_CABLE; with
                ' numeric values 2.5, 3 and 40 the total becomes 45.5.
                C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value = C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value + C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value + Calcolo_Lunghezza_Cavo_Percorsi(My.Settings.USER_CABLE)
            ElseIf C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString = "LUNGHEZZA_FINALE" Then
                C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value = C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value + C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value + Calcolo_Lunghezza_Cavo_Percorsi(My.Settings.USER_CABLE)
            End If
            ' Any cell edit re-enables ToolStripButton1, even one that changes no other field.
            ToolStripButton1.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim METHOD_NAME As System.Reflection.MethodBase = (New StackFrame()).GetMethod()
            Dim MSG_BOX As String = (ex.Message & vbCrLf & "(" & Me.Name & " - " & METHOD_NAME.Name & ")")
            Clipboard.SetText(MSG_BOX)
            MsgBox(MSG_BOX, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MSG_BOX)
        End Try
    End Sub
End Class
