' Handles the ribbon and menu commands of the cable-table form, which shows cables in
' C1TrueDBGrid1 (walked through BindingSource1) and the interconnections of the current cable in
' C1TrueDBGrid2. Most handlers follow the same order: save pending grid edits with
' Update_DataBASE_TC, Update_DataBASE_TI or Verifica_Modifiche_DataBASE, change the data, then
' refill the interconnection grid for the cable under the cursor. The board selector checks the
' NETWORK_USERS table for other active sessions, records the chosen board in My.Settings and in
' that table, and rebuilds the cable query from it. Bulk commands clear notes or checks on every
' cable, recompute cable lengths, or count connected wires. Each handler that has a Try block
' restores the cursor on failure, copies the message to the clipboard, shows it and logs it
' through RegistrazioneEVENTO.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports C1.Win.C1Gauge
Imports C1.Framework
Imports C1.Win.C1Command

Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cable-to-outside link: only the start board (PARTENZA_CONNESSIONE) of the current
    ''' interconnection row is set. The cable table is saved first so cable edits are written before
    ''' the interconnection table is touched.
    ''' </summary>
    Private Sub RibbonButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton27.Click
        '
        ' interconnette da BOARD -> ESTERNO
        '
        Try
            '
            '
            Call Update_DataBASE_TC()
            '
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            '
            If BindingSource1.Count - 1 = -1 Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            '
            Dim RowCurrent As Integer

            RowCurrent = C1TrueDBGrid2.Row
            '
            Dim _testVett() As String
            Dim BOARD_P As String
            Dim BOARD_A As String

            ' The combo text is split on "|" into start and end board, e.g. "Q1|Q2" gives BOARD_P
            ' = "Q1" and BOARD_A = "Q2". Text without a pipe leaves a one-element array, so
            ' reading index 1 throws and control goes to the Catch block.
            _testVett = Split(RibbonComboBox4.Text, "|")
            BOARD_P = _testVett(0)
            BOARD_A = _testVett(1)
            '
            C1TrueDBGrid2.Columns("REVISIONE_CONNESSIONE").Value = My.Settings.REV_ti
            C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = BOARD_P
            '
            '
            Call Update_DataBASE_TI()
            '
            '
            Dim INTERCONNESSIONI_strQry As String
            ' Update_DataBASE_TI runs before this query so the values just set are written before
            ' the grid is refilled. The refill is filtered by the cable code of the current row in
            ' C1TrueDBGrid1 and ordered by ID.
            INTERCONNESSIONI_strQry = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & QuoteSqlLiteral(C1TrueDBGrid1.Columns("CAVO").Value.ToString) & "' ORDER BY ID "
            Call Load_DataBASE_TI(INTERCONNESSIONI_strQry)


            Cursor = Cursors.Default
            '
        Catch ex As Exception
            ' Shared error path: reset the cursor, replace the clipboard contents with the message
            ' plus form and method name, show it, then log it as an event.
            Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built with no arguments describes the current method, so methodName
            ' here is "RibbonButton27_Click".
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>
    ''' Outside-to-board link: mirrors the handler above, but only the end board
    ''' (ARRIVO_CONNESSIONE) is written, taken from the second part of the combo text.
    ''' </summary>
    Private Sub RibbonButton28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton28.Click
        '
        ' interconnette da ESTERNO -> BOARD
        '
        Try
            '
            Call Update_DataBASE_TC()
            '
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            '
            If BindingSource1.Count - 1 = -1 Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            '
            Dim RowCurrent As Integer

            RowCurrent = C1TrueDBGrid2.Row
            '
            Dim _testVett() As String
            Dim BOARD_P As String
            Dim BOARD_A As String

            _testVett = Split(RibbonComboBox4.Text, "|")
            BOARD_P = _testVett(0)
            BOARD_A = _testVett(1)
            '
            C1TrueDBGrid2.Columns("REVISIONE_CONNESSIONE").Value = My.Settings.REV_ti
            ' Only the part after the pipe is used here; BOARD_P is split out but not written.
            C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = BOARD_A
            '
            '
            Call Update_DataBASE_TI()
            '
            '
            Dim INTERCONNESSIONI_strQry As String
            INTERCONNESSIONI_strQry = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & QuoteSqlLiteral(C1TrueDBGrid1.Columns("CAVO").Value.ToString) & "' ORDER BY ID "
            Call Load_DataBASE_TI(INTERCONNESSIONI_strQry)

            Cursor = Cursors.Default
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>
    ''' Board-to-board link: both the start and end board of the current interconnection row are set
    ''' from the "start|end" combo text, then saved and reloaded in the same order as the other two
    ''' link handlers.
    ''' </summary>
    Private Sub RibbonButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton29.Click
        '
        ' interconnette da BOARD -> BOARD
        '
        Try
            '
            Call Update_DataBASE_TC()
            '
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            '
            If BindingSource1.Count - 1 = -1 Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            '
            Dim RowCurrent As Integer

            RowCurrent = C1TrueDBGrid2.Row
            '
            ' Dica: scinde the string RibbonComboBox4.Text
            '
            Dim _testVett() As String
            Dim BOARD_P As String
            Dim BOARD_A As String

            _testVett = Split(RibbonComboBox4.Text, "|")
            BOARD_P = _testVett(0)
            BOARD_A = _testVett(1)
            '
            C1TrueDBGrid2.Columns("REVISIONE_CONNESSIONE").Value = My.Settings.REV_ti
            ' With "Q1|Q2" in the combo, the row ends up with start "Q1" and end "Q2" and revision
            ' REV_ti.
            C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = BOARD_P
            C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = BOARD_A
            '
            '
            Call Update_DataBASE_TI()
            '
            '
            Dim INTERCONNESSIONI_strQry As String
            INTERCONNESSIONI_strQry = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & QuoteSqlLiteral(C1TrueDBGrid1.Columns("CAVO").Value.ToString) & "' ORDER BY ID "
            Call Load_DataBASE_TI(INTERCONNESSIONI_strQry)

            Cursor = Cursors.Default
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>
    ''' Board selection. It saves the current work, refuses a board that another active network
    ''' session holds, records the new board for this user, then reloads the cable and
    ''' interconnection grids for it.
    ''' </summary>
    Private Sub RibbonComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonComboBox7.SelectedIndexChanged
        '
        ' selezione dei quadri
        '
        '
        Try
            '
            'Messaggio di attesa processo
            Cursor = Cursors.WaitCursor

            ' Choosing the board already recorded does nothing: no save, no network check, no
            ' reload.
            If My.Settings.User_NETWORK_board = RibbonComboBox7.Text Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            '
            ' salvataggio dei dati della tabella interconnessioni
            '
            Call Update_DataBASE_TI()
            '
            '
            Call Verifica_Modifiche_DataBASE()
            '
            '
            ' Verifica se il quadro selezionato è attivo in altra sessione di rete (accesso condiviso)
            '
            Dim _adoNetCnn As OleDbConnection
            Dim _adoNetDs As DataSet
            Dim _NetStrQuery As String
            '
            _NetStrQuery = "SELECT * FROM NETWORK_USERS WHERE NETWORK_USERS.NETUSER_ACTIVE = TRUE " &
                "AND NETWORK_USERS.NETUSER_QUADRO_RIFERIMENTO LIKE ? "
            '
            _adoNetCnn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            ' Open sits inside the Try so the Finally always closes the connection, even when the
            ' Fill fails.
            Try
                _adoNetCnn.Open()
                _adoNetDs = New DataSet
                Dim _queryAdapter As New OleDbDataAdapter(_NetStrQuery, _adoNetCnn)
                ' OleDb binds "?" placeholders by position, so the parameter name is only a label.
                ' The trailing "%" turns LIKE into a prefix match: "Q1" matches "Q1", "Q1|M2" and
                ' also "Q10".
                _queryAdapter.SelectCommand.Parameters.AddWithValue("@QUADRO", RibbonComboBox7.Text & "%")
                _queryAdapter.Fill(_adoNetDs, "TMP_TABLE")
                _adoNetDs.AcceptChanges()
            Finally
                _adoNetCnn.Close()
            End Try
            '
            If (_adoNetDs.Tables("TMP_TABLE").Rows.Count - 1) <> -1 Then
                MsgBox("Selected BOARD active in other NETWORK session ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                RibbonComboBox7.Text = My.Settings.User_NETWORK_board
                Application.DoEvents()
                Cursor = Cursors.Default
                Exit Sub
            End If

            '
            ' Registro il quadro corrente
            '
            My.Settings.User_NETWORK_board = RibbonComboBox7.Text
            '
            CType(MdiParent, MDIParent1).ToolStripStatusLabel18.Text = "Ref.BOARD: " & My.Settings.User_NETWORK_board
            ' The MDI parent's status bar label is updated to show the board now recorded in
            ' settings.
            CType(MdiParent, MDIParent1).ToolStripStatusLabel18.Visible = True
            MDIParent1.Refresh()

            '
            ' Aggiornamento della tabella con il quadro selezionato
            '
            Dim _Network_strQry As String
            ' The user's session row is found by user code, registration date and registration
            ' time from settings. The four parameters are added below in the same order as the
            ' four "?" marks, because OleDb matches them by position.
            _Network_strQry = "UPDATE NETWORK_USERS" &
                " SET NETWORK_USERS.NETUSER_QUADRO_RIFERIMENTO = ?" &
                " WHERE NETWORK_USERS.NETUSER_CODE Like ?" &
                " AND NETWORK_USERS.NETUSER_DATE like ?" &
                " AND NETWORK_USERS.NETUSER_TIME like ? ;"

            '
            Dim _BGA_PRJ_adoCnn As OleDbConnection
            Dim _NETWORK_adoCMD As OleDbCommand
            '
            _BGA_PRJ_adoCnn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            Try
                _BGA_PRJ_adoCnn.Open()
                _NETWORK_adoCMD = New OleDbCommand(_Network_strQry, _BGA_PRJ_adoCnn)
                ' If(x, "") replaces a Nothing setting with an empty string, so each parameter
                ' always holds a string value.
                _NETWORK_adoCMD.Parameters.AddWithValue("@QUADRO", If(My.Settings.User_NETWORK_board, ""))
                _NETWORK_adoCMD.Parameters.AddWithValue("@CODE", If(My.Settings.User_NAME, ""))
                _NETWORK_adoCMD.Parameters.AddWithValue("@DATE", If(My.Settings.User_DATE_registation, ""))
                _NETWORK_adoCMD.Parameters.AddWithValue("@TIME", If(My.Settings.User_TIME_registation, ""))
                _NETWORK_adoCMD.ExecuteNonQuery()
            Finally
                _BGA_PRJ_adoCnn.Close()
            End Try

            '
            ' Preparazione del Datagrid ...
            '
            Dim _TabellaCavi_strQry As String
            '
            _TabellaCavi_strQry = "SELECT * FROM TABELLA_CAVI "

            '
            ' Scelta del WHERE CLAUSE quadro principale quadro/quadri secondari
            '
            If RibbonToggleButton1.Pressed Then
                '
                ' tiene conto della sola BRIDGE ...
                '
                _TabellaCavi_strQry = _TabellaCavi_strQry & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
                '
            Else
                '
                ' Tiene conto dei soli CAVI
                '
                _TabellaCavi_strQry = _TabellaCavi_strQry & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "
                '
            End If


            '
            If My.Settings.ProjectNAME_NETWORK_VERSION Then
                '
                ' carica la tabella cavi dal quadro principale e
                ' quadri secondari
                '
                Dim str_word() As String
                '
                str_word = Split(My.Settings.User_NETWORK_board, "|")

                ' In network mode the board text may be "board|terminal block". Two or more parts
                ' filter on QUADRO_RIFERIMENTO and DA_MORSETTIERA, and any further parts are
                ' ignored; a single part filters on QUADRO_RIFERIMENTO only.
                If str_word.Count - 1 > 0 Then
                    ' "Q1|X1" adds "AND ...QUADRO_RIFERIMENTO LIKE 'Q1' AND ...DA_MORSETTIERA LIKE
                    ' 'X1'". With no wildcard in the text, LIKE behaves as an equality test.
                    _TabellaCavi_strQry = _TabellaCavi_strQry & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & QuoteSqlLiteral(str_word(0).ToString) & "' " &
                        "AND TABELLA_CAVI.DA_MORSETTIERA LIKE '" & QuoteSqlLiteral(str_word(1).ToString) & "' "
                Else
                    ' Example of the finished query for a plain board "Q1" with the bridge toggle
                    ' off: "SELECT * FROM TABELLA_CAVI WHERE ...CODICE_CAVO NOT LIKE 'BRIDGE%' AND
                    ' ...QUADRO_RIFERIMENTO LIKE 'Q1' ORDER BY " followed by
                    ' QRY_STRING_Order_TabellaCavi.
                    _TabellaCavi_strQry = _TabellaCavi_strQry & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & QuoteSqlLiteral(My.Settings.User_NETWORK_board) & "' "
                End If
                '
            End If

            '
            _TabellaCavi_strQry = _TabellaCavi_strQry & "ORDER BY " & QRY_STRING_Order_TabellaCavi

            '
            Call Load_DataBASE_TC(_TabellaCavi_strQry)
            '
            '
            Dim INTERCONNESSIONI_strQry As String
            ' The interconnection grid is refilled for whichever cable row is current in
            ' C1TrueDBGrid1 once Load_DataBASE_TC has run. It must come after the cable load so it
            ' follows the new board's list.
            INTERCONNESSIONI_strQry = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & QuoteSqlLiteral(C1TrueDBGrid1.Columns("CAVO").Value.ToString) & "' ORDER BY ID "
            Call Load_DataBASE_TI(INTERCONNESSIONI_strQry)


            '
            '  verifica/mostra la lista dei cavi dis-connessi
            '  i riferimenti dei cavi TC/TI vengono aggiornati
            '
            Call Aggiorna_Riferimenti_Cavi()
            '
            Application.DoEvents()
            ' The cursor is reset only at the end of the success path. The early exits and the
            ' Catch block each reset it themselves.
            Cursor = Cursors.Default
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try

    End Sub


    ''' <summary>
    ''' Clears the note of every cable after a Yes/No confirmation, then refreshes the grids.
    ''' </summary>
    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        '
        Try
            '
            'reset tutte le note dei cavi
            '
            Application.DoEvents()
            Dim _MsgBoxResult As DialogResult
            ' Button2 (No) is the default, so pressing Enter does not wipe the notes.
            _MsgBoxResult = MessageBox.Show("Do you want to delete all cables note ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            '
            Cursor = Cursors.WaitCursor
            '
            If _MsgBoxResult = Windows.Forms.DialogResult.Yes Then
                '
                Call Verifica_Modifiche_DataBASE()
                '
                Dim _TMP_strQry As String
                ' There is no WHERE clause, so NOTE_CAVO becomes Null on every row of
                ' TABELLA_CAVI. That includes cables of other boards and bridges not shown in the
                ' grid.
                _TMP_strQry = "UPDATE TABELLA_CAVI SET TABELLA_CAVI.NOTE_CAVO = Null;"
                '
                Dim _BGA_PRJ_adoCnn As OleDbConnection
                Dim _TMP_adoCMD As OleDbCommand
                '
                _BGA_PRJ_adoCnn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                ' Pending edits were already saved by Verifica_Modifiche_DataBASE, so the bulk
                ' UPDATE runs on the saved data.
                Try
                    _BGA_PRJ_adoCnn.Open()
                    _TMP_adoCMD = New OleDbCommand(_TMP_strQry, _BGA_PRJ_adoCnn)
                    _TMP_adoCMD.ExecuteNonQuery()
                Finally
                    _BGA_PRJ_adoCnn.Close()
                End Try
                '
                RibbonButton23_Click(sender, e)
                '
                '  verifica/mostra la lista dei cavi dis-connessi
                '  i riferimenti dei cavi TC/TI vengono aggiornati
                '
                Call Aggiorna_Riferimenti_Cavi()
                '
                Dim INTERCONNESSIONI_strQry As String
                ' The interconnection grid is reloaded last, for the cable current after the
                ' refresh and Aggiorna_Riferimenti_Cavi.
                INTERCONNESSIONI_strQry = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & QuoteSqlLiteral(C1TrueDBGrid1.Columns("CAVO").Value.ToString) & "' ORDER BY ID "
                Call Load_DataBASE_TI(INTERCONNESSIONI_strQry)
                '
            End If
            '
            Cursor = Cursors.Default
            '
            If _MsgBoxResult = Windows.Forms.DialogResult.Yes Then MsgBox("All cables note deleted ... ", MsgBoxStyle.Information, "Pelrerio Info")
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
        '
    End Sub



    ''' <summary>
    ''' Recomputes the total length of the selected cable as initial length + final length + routed
    ''' length, and saves the row only when the stored total differs.
    ''' </summary>
    Private Sub CurrentCableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentCableToolStripMenuItem.Click
        '
        ' calcolo la lunghezza del cavo corrente
        '
        Try
            '
            Cursor = Cursors.WaitCursor
            '
            ' Salvataggio dei dati modificati
            ' nella Tabella dei Cavi
            '
            Call Update_DataBASE_TC()

            '
            ' lettura del codice cavo corrente selezionato
            '
            My.Settings.USER_CABLE = C1TrueDBGrid1.Columns("CAVO").Value.ToString

            '
            ' il codice sottostante va eseguito solo quando i dati
            ' lunghezza iniziale 
            ' o lunghezza finale
            ' vengono modificati
            '
            If C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value <> C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value + C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value + Calcolo_Lunghezza_Cavo_Percorsi(My.Settings.USER_CABLE) Then
                '
                C1TrueDBGrid1.Columns("REVISIONE_CAVO").Value = My.Settings.REV_tc
                ' Example: initial 2, final 3 and a routed length of 15 from
                ' Calcolo_Lunghezza_Cavo_Percorsi give 20. If LUNGHEZZA_TOTALE is already 20,
                ' nothing is written and the revision stays as it was. Otherwise REV_tc is stamped
                ' and the total is set to 20.
                C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value = C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value + C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value + Calcolo_Lunghezza_Cavo_Percorsi(My.Settings.USER_CABLE)
                ' A second save is needed because the first one, at the start, ran before the
                ' revision and total were changed.
                Call Update_DataBASE_TC()
            End If

            '
            Cursor = Cursors.Default
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub


    Private Sub C1TrueDBGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid1.Click
        '
    End Sub

    ''' <summary>
    ''' Runs the same length check as the single-cable command on each row in BindingSource1,
    ''' meaning only the cables currently loaded for the selected board and mode, not the whole
    ''' table.
    ''' </summary>
    Private Sub AllCablesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllCablesToolStripMenuItem.Click
        '
        ' calcolo la lunghezza di tutti i cavi presenti nella tabella_cavi
        '
        Try
            Application.DoEvents()
            Dim _MsgBoxResult As DialogResult
            _MsgBoxResult = MessageBox.Show("Do you want recalculation length for all cables ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            '
            Cursor = Cursors.WaitCursor
            '
            If _MsgBoxResult = Windows.Forms.DialogResult.Yes Then
                '
                ' Salvataggio dei dati modificati
                ' nella Tabella dei Cavi
                '
                Call Verifica_Modifiche_DataBASE()
                '
                If (BindingSource1.Count - 1) <> -1 Then
                    '
                    BindingSource1.MoveFirst()
                    '
                    Call Update_DataBASE_TC()
                    '
                    Dim i As Integer
                    ' The loop reads values from C1TrueDBGrid1 while MoveNext advances
                    ' BindingSource1, so it relies on the grid's current row following the binding
                    ' source's position. The loop count is fixed at Count when the For starts, and
                    ' MoveNext on the last row leaves the position unchanged.
                    With BindingSource1
                        For i = 0 To .Count - 1
                            '
                            Cursor = Cursors.WaitCursor
                            '
                            ' lettura del codice cavo corrente selezionato
                            '
                            My.Settings.USER_CABLE = C1TrueDBGrid1.Columns("CAVO").Value.ToString
                            '
                            ' il codice sottostante va eseguito solo quando i dati
                            ' lunghezza iniziale 
                            ' o lunghezza finale
                            ' vengono modificati
                            '
                            If C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value <> C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value + C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value + Calcolo_Lunghezza_Cavo_Percorsi(My.Settings.USER_CABLE) Then
                                '
                                C1TrueDBGrid1.Columns("REVISIONE_CAVO").Value = My.Settings.REV_tc
                                ' As in the single-cable case, only rows whose stored total
                                ' differs from initial + final + routed length are stamped with
                                ' REV_tc and saved one at a time. Unchanged rows cause no write.
                                C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value = C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value + C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value + Calcolo_Lunghezza_Cavo_Percorsi(My.Settings.USER_CABLE)
                                Call Update_DataBASE_TC()
                            End If
                            '
                            Cursor = Cursors.Default
                            '
                            .MoveNext()
                            '
                        Next
                    End With
                End If
            End If
            '
            Cursor = Cursors.Default
            '
            If _MsgBoxResult = Windows.Forms.DialogResult.Yes Then MsgBox("All cables length were recalculated ... ", MsgBoxStyle.Information, "Pelrerio Info")
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the check flag of every cable after confirmation, using the same save, update and
    ''' refresh sequence as the note reset.
    ''' </summary>
    Private Sub ResetAllCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAllCheckToolStripMenuItem.Click
        '
        Try
            '
            ' conferma dell'operazione sulla reset dello status check di tutti i cavi
            '
            Application.DoEvents()
            Dim _MsgBoxResult As DialogResult
            _MsgBoxResult = MessageBox.Show("Do you want to reset all cables check ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            '
            Cursor = Cursors.WaitCursor
            '
            If _MsgBoxResult = Windows.Forms.DialogResult.Yes Then
                '
                Call Verifica_Modifiche_DataBASE()
                '
                Dim _TMP_strQry As String
                ' There is no WHERE clause, so CHECK_CAVO becomes False on every row of
                ' TABELLA_CAVI, whatever board or mode is shown.
                _TMP_strQry = "UPDATE TABELLA_CAVI SET TABELLA_CAVI.CHECK_CAVO = False;"
                '
                Dim _BGA_PRJ_adoCnn As OleDbConnection
                Dim _TMP_adoCMD As OleDbCommand
                '
                _BGA_PRJ_adoCnn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                Try
                    _BGA_PRJ_adoCnn.Open()
                    _TMP_adoCMD = New OleDbCommand(_TMP_strQry, _BGA_PRJ_adoCnn)
                    _TMP_adoCMD.ExecuteNonQuery()
                Finally
                    _BGA_PRJ_adoCnn.Close()
                End Try
                '
                RibbonButton23_Click(sender, e)
                '
                '  verifica/mostra la lista dei cavi dis-connessi
                '  i riferimenti dei cavi TC/TI vengono aggiornati
                '
                Call Aggiorna_Riferimenti_Cavi()
                '
                Dim INTERCONNESSIONI_strQry As String
                INTERCONNESSIONI_strQry = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & QuoteSqlLiteral(C1TrueDBGrid1.Columns("CAVO").Value.ToString) & "' ORDER BY ID "
                Call Load_DataBASE_TI(INTERCONNESSIONI_strQry)
                '
            End If
            '
            Cursor = Cursors.Default
            '
            If _MsgBoxResult = Windows.Forms.DialogResult.Yes Then MsgBox("All cables checkd have been reset ... ", MsgBoxStyle.Information, "Pelrerio Info")
            '
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>
    ''' Counts how many interconnection rows have a start board and how many have an end board,
    ''' across the whole TABELLA_INTERCONNESSIONI table, and shows both counts.
    ''' </summary>
    Private Sub WiresInterconnectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WiresInterconnectedToolStripMenuItem.Click
        '
        ' report sui fili interconnessi
        '
        ' salvataggio dei dati in tabelle della tabella interconessioni
        '
        Try
            ' The connection string is rebuilt here from the project folder, file name and
            ' password settings, using the ACE OLE DB provider, rather than taken from
            ' BGA_PRJ_strConn.
            Dim _BGA_PRJ_strConn As String
            '
            _BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            '
            Dim _STRCmd As String


            '
            ' pulizia delle eventuali connessioni senza fili
            '
            _STRCmd = "UPDATE TABELLA_INTERCONNESSIONI SET TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE = Null " &
                "WHERE (((TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE) Like '')); "

            ' The two UPDATEs turn empty-string boards into Null before counting. SQL
            ' Count(column) skips Nulls but counts empty strings, so without this step a blank
            ' board would be counted as connected.
            Dim _BGA_PRJ_adoCnn As OleDbConnection
            Dim _PercorsoCavi_adoCMD As OleDbCommand

            _BGA_PRJ_adoCnn = New OleDbConnection(_BGA_PRJ_strConn)
            Try
                _BGA_PRJ_adoCnn.Open()
                _PercorsoCavi_adoCMD = New OleDbCommand(_STRCmd, _BGA_PRJ_adoCnn)
                _PercorsoCavi_adoCMD.ExecuteNonQuery()
            Finally
                _BGA_PRJ_adoCnn.Close()
            End Try
            '
            _STRCmd = "UPDATE TABELLA_INTERCONNESSIONI SET TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE = Null " &
                "WHERE (((TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE) Like '')); "

            ' A fresh connection object is opened for the second cleanup, and closed again in the
            ' Finally block.
            _BGA_PRJ_adoCnn = New OleDbConnection(_BGA_PRJ_strConn)
            Try
                _BGA_PRJ_adoCnn.Open()
                _PercorsoCavi_adoCMD = New OleDbCommand(_STRCmd, _BGA_PRJ_adoCnn)
                _PercorsoCavi_adoCMD.ExecuteNonQuery()
            Finally
                _BGA_PRJ_adoCnn.Close()
            End Try


            '
            ' dichiaro la stringa di connessione e apro la connessione verso il database BGA_PRJ_strConn
            '
            Dim BGA_PRJ_strConn As String
            BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            '
            Application.DoEvents()
            Dim INTERCONNESSIONI_strQry As String
            ' Count over the whole table, with no GROUP BY, returns a single row. A count is never
            ' Null, so the HAVING condition keeps that row. Example: 10 rows, 3 with a Null start
            ' board, give 7.
            INTERCONNESSIONI_strQry = " SELECT Count(TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE) AS " &
                                "ConteggioDiPARTENZA_CONNESSIONE FROM(TABELLA_INTERCONNESSIONI) " &
                                "HAVING (((Count(TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE)) Is Not Null)); "

            Dim adoNetCnn As OleDbConnection
            Dim adoNetDs As DataSet
            '
            adoNetCnn = New OleDbConnection(BGA_PRJ_strConn)
            ' Unlike the earlier blocks, Open is called outside the Try. A failed Open goes
            ' straight to the outer Catch, with no connection left to close.
            adoNetCnn.Open()
            adoNetDs = New DataSet
            adoNetDs.AcceptChanges()
            Try
                Dim PartenzaConnessioneAdapter As New OleDbDataAdapter(INTERCONNESSIONI_strQry, adoNetCnn)
                PartenzaConnessioneAdapter.Fill(adoNetDs, "TABELLA_INTERCONNESSIONI")
            Finally
                adoNetCnn.Close()
            End Try

            '
            Dim _PARTENZA_CONNESSIONE As Double = 0
            '
            If (adoNetDs.Tables("TABELLA_INTERCONNESSIONI").Rows.Count - 1) <> -1 Then
                ' The loop keeps the value of the last row. With the single aggregate row it
                ' simply reads row 0, column 0, converted to Double.
                For i As Integer = 0 To adoNetDs.Tables("TABELLA_INTERCONNESSIONI").Rows.Count - 1 Step +1
                    _PARTENZA_CONNESSIONE = CType(adoNetDs.Tables("TABELLA_INTERCONNESSIONI").Rows(i)(0), Double)
                Next
            End If

            '
            Application.DoEvents()
            ' The same count is repeated for the end board (ARRIVO_CONNESSIONE), on a new
            ' connection and DataSet so the previous table named TABELLA_INTERCONNESSIONI is not
            ' reused.
            INTERCONNESSIONI_strQry = " SELECT Count(TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE) AS " &
                                "ConteggioDiARRIVO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI " &
                                "HAVING (((Count(TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE)) Is Not Null)); "
            '

            '
            adoNetCnn = New OleDbConnection(BGA_PRJ_strConn)
            adoNetCnn.Open()
            adoNetDs = New DataSet
            adoNetDs.AcceptChanges()
            Try
                Dim ArrivoConnessioneAdapter As New OleDbDataAdapter(INTERCONNESSIONI_strQry, adoNetCnn)
                ArrivoConnessioneAdapter.Fill(adoNetDs, "TABELLA_INTERCONNESSIONI")
            Finally
                adoNetCnn.Close()
            End Try

            '
            Dim _ARRIVO_CONNESSIONE As Double = 0
            '
            If (adoNetDs.Tables("TABELLA_INTERCONNESSIONI").Rows.Count - 1) <> -1 Then
                For i As Integer = 0 To adoNetDs.Tables("TABELLA_INTERCONNESSIONI").Rows.Count - 1 Step +1
                    _ARRIVO_CONNESSIONE = CType(adoNetDs.Tables("TABELLA_INTERCONNESSIONI").Rows(i)(0), Double)
                Next
            End If


            ' Both totals come from the whole table after the Null cleanup, not just from the
            ' current cable or board.
            MsgBox("Wires interconnected REPORT" & vbCrLf & vbCrLf &
                   "Total wires interconnected FROM BOARD: " & _PARTENZA_CONNESSIONE & vbCrLf &
                   "Total wires interconnected TO BOARD: " & _ARRIVO_CONNESSIONE & vbCrLf, MsgBoxStyle.Information, "Pelrerio Info")


        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares text for use inside a '...' SQL literal by doubling each single quote, e.g. "A'1"
    ''' becomes "A''1". Nothing gives an empty string, and the % and _ characters are left as they
    ''' are, so they still act as wildcards where the result is used with LIKE.
    ''' </summary>
    Private Shared Function QuoteSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Return value.Replace("'", "''")
    End Function

End Class
