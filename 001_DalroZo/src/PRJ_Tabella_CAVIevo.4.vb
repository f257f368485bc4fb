' Ribbon and grid handlers for a form that edits a cable table (TABELLA_CAVI) and the
' interconnections of the selected cable (TABELLA_INTERCONNESSIONI) through two grids. The sort
' combo only stores an ORDER BY list in the shared QRY_STRING_Order_TabellaCavi, and the add-new
' handler reads it later when it rebuilds the cable query. Adding a cable works out the next free
' number for the chosen level, inserts the row, reloads the cables, then saves the
' interconnections and loads those of the cable now current. Three buttons clear a cable's
' connection fields, copy its start|end pairs into RibbonComboBox4, and write those pairs back
' into grid rows. Every handler reports failures the same way: clipboard, message box, then
' RegistrazioneEVENTO.
Imports system.Data.OleDb 'IMPORTAZIONE LIBRERIE PER DB ACCESS
Imports System.Linq

Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nothing is reloaded here, so the chosen order only takes effect when a query is next built
    ''' from QRY_STRING_Order_TabellaCavi. An index outside 0 to 8 leaves the previous value in
    ''' place.
    ''' </summary>
    Private Sub RibbonComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RibbonComboBox1.SelectedIndexChanged
        Try
            If RibbonComboBox1.SelectedIndex = 0 Then
                'ORNDINAMENTO ESTESO
                QRY_STRING_Order_TabellaCavi = "CAVO, DA_QUADRO, A_QUADRO "
            ElseIf RibbonComboBox1.SelectedIndex = 1 Then
                'ORDINAMENTO PER QUADRI DI PARTENZA
                QRY_STRING_Order_TabellaCavi = "DA_QUADRO, A_QUADRO, CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 2 Then
                'ORDINAMENTO PER QUADRI DI ARRIVO
                QRY_STRING_Order_TabellaCavi = "A_QUADRO, DA_QUADRO, CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 3 Then
                'ORDINAMENTO ESTESO ALTERNATO DA_QUADRO - CAVO
                QRY_STRING_Order_TabellaCavi = "DA_QUADRO, CAVO, A_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 4 Then
                'ORDINAMENTO ESTESO ALTERNATO A_QUADRO - CAVO
                QRY_STRING_Order_TabellaCavi = "A_QUADRO, CAVO, DA_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 5 Then
                'ORDINAMENTO ESTESO PER QUADRO RIFERIMENTO
                QRY_STRING_Order_TabellaCavi = "QUADRO_RIFERIMENTO, CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 6 Then
                'ORNDINAMENTO PER CODICE CAVO
                QRY_STRING_Order_TabellaCavi = "CODICE_CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 7 Then
                'ORNDINAMENTO PER SEZIONE CAVO
                QRY_STRING_Order_TabellaCavi = "SEZIONE_CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 8 Then
                'ORNDINAMENTO PER TIPOLOGIA CAVO
                QRY_STRING_Order_TabellaCavi = "TIPO_CAVO "

            End If

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built with no arguments describes the method that creates it, so
            ' method.Name names this handler in the message. The text is also put on the clipboard
            ' so the user can paste it.
            Dim frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackFrame
            Dim method As System.Reflection.MethodBase = frame.GetMethod
            Dim messaggio As String = ex.Message & vbCrLf _
                                      & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(messaggio)

            MsgBox(messaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & messaggio)
        End Try
    End Sub

    ''' <summary>
    ''' Saving and reloading happen only when the insert landed on the last row of split 0. The
    ''' reload reuses the query kept in QRY_LAST_Query_TabellaCavi, so the current filter and order
    ''' stay as they were.
    ''' </summary>
    Private Sub C1TrueDBGrid1_AfterInsert(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.AfterInsert

        If C1TrueDBGrid1.Row = C1TrueDBGrid1.Splits(0).Rows.Count - 1 Then
            Call Update_DataBASE_TC()
            Call Load_DataBASE_TC(QRY_LAST_Query_TabellaCavi)
        End If
    End Sub

    ''' <summary>
    ''' The flag is raised before the grid adds the row, ahead of the AfterInsert handler above.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeInsert(sender As Object, e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles C1TrueDBGrid1.BeforeInsert
        New_Cable_Save = True
    End Sub

    Private Sub RibbonToggleButton1_Click(sender As Object, e As EventArgs) Handles RibbonToggleButton1.Click
        ' The toggle reuses the view-all menu handler, so both controls give the same listing.
        Call ViewAllToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Creates the next cable of the level typed in RibbonComboBox2, then refreshes both grids so
    ''' the new cable and its interconnections are shown.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        Try
            ' Lets pending UI messages run before the database work blocks the thread.
            Application.DoEvents()

            Dim Sql_STRING_TMP As String
            Dim cnTMP As OleDbConnection
            Dim daTMP As OleDbDataAdapter
            Dim ds_TABELLA_CAVI_TMP As DataSet

            'elenco cavo teorico
            Sql_STRING_TMP = " SELECT * FROM TABELLA_CAVI WHERE CAVO LIKE ? ORDER BY CAVO"
            cnTMP = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            cnTMP.Open()
            Try
                ds_TABELLA_CAVI_TMP = New DataSet
                daTMP = New OleDb.OleDbDataAdapter(Sql_STRING_TMP, cnTMP)
                ' For level 3 the pattern is "C.EVO-W3%". If the combo text is not an integer,
                ' Integer.Parse throws, and the Catch below reports it.
                daTMP.SelectCommand.Parameters.AddWithValue("?", "C.EVO-W" & Integer.Parse(RibbonComboBox2.Text) & "%")
                daTMP.Fill(ds_TABELLA_CAVI_TMP, "TMP_TABLE")
                ds_TABELLA_CAVI_TMP.AcceptChanges()
            Finally
                cnTMP.Close()
            End Try

            'INDIVIDUAZIONE PROSSIMO CAVO DISPONIBILE
            Dim NEXT_CAVO As String = Format(Integer.Parse(RibbonComboBox2.Text) * 1000, "0000")

            'individuo job-number
            'Ricerco l'ultimo cavo inserito e individuo il job_number
            If ds_TABELLA_CAVI_TMP.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                'ricerco elenco cavi confirmati
                Dim W_CAVO_TMP As String = CType(ds_TABELLA_CAVI_TMP.Tables("TMP_TABLE").Rows(ds_TABELLA_CAVI_TMP.Tables("TMP_TABLE").Rows.Count - 1).Item("CAVO"), String)

                ' The number is read from the last row by CAVO order. Example: "C.EVO-W3012" has
                ' "-W" at index 5, so the number starts at 7 and 11 - 7 = 4 characters remain,
                ' giving 3012.
                Dim JOB_NUMBER_scan As String = "-W"
                Dim IndexJOBNumber As Integer = W_CAVO_TMP.IndexOf(JOB_NUMBER_scan)
                ' LENJOBNumber first holds how many characters follow "-W", then it is overwritten
                ' with the parsed number itself.
                Dim LENJOBNumber As Integer = W_CAVO_TMP.Length - (IndexJOBNumber + 2)
                ' With fewer than four characters after "-W", all of them are used. Otherwise only
                ' the first four are used, and any later text is ignored.
                If LENJOBNumber < 4 Then
                    LENJOBNumber = CInt(W_CAVO_TMP.Substring(IndexJOBNumber + 2, LENJOBNumber))
                Else
                    LENJOBNumber = CInt(W_CAVO_TMP.Substring(IndexJOBNumber + 2, 4))
                End If
                ' The next number is padded to at least four digits, so 3012 becomes "3013" and 7
                ' becomes "0008". With no matching rows, the default from above stays: level 3
                ' gives "3000".
                NEXT_CAVO = Format(Val(LENJOBNumber) + 1, "0000")
            End If

            'determinazione quadro rif
            'TENTATIVO CON ELENCO
            Dim CAVO_STR As String
            Dim CAVO_NOME As String
            Dim CAVO_STR_SQL As String

            CAVO_STR = Nothing
            CAVO_NOME = Nothing
            ' A pressed toggle gives a BRIDGE prefix to both the cable name and its code.
            If RibbonToggleButton1.Pressed = True Then
                CAVO_STR = "BRIDGE-C.EVO-W"
                CAVO_NOME = "BRIDGE-C.Evo"
            Else
                CAVO_STR = "C.EVO-W"
                CAVO_NOME = "C.Evo"
            End If
            ' The INSERT uses a SELECT of constants with no FROM clause, so exactly one row is
            ' added. Unknown fields get '.....' or '0', and LIVELLO_CAVO gets the combo text.
            ' Quotes in the setting and the combo text are doubled so they stay inside the SQL
            ' literals.
            CAVO_STR_SQL = "INSERT INTO TABELLA_CAVI " _
                           & "( REVISIONE_CAVO, CAVO, CODICE_CAVO, SEZIONE_CAVO, " _
                           & "TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO, LIVELLO_CAVO, " _
                           & "LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE ) " _
                           & "SELECT '" & Replace(My.Settings.REV_tc, "'", "''") & "' AS Espr1,'" & CAVO_STR & NEXT_CAVO & "' AS Espr2,'" & CAVO_NOME & "' AS Espr3,'.....' AS Espr4,'.....' AS Espr5,'0' AS Espr6,'.....' AS Espr7,'" & Replace(RibbonComboBox2.Text, "'", "''") & "' AS Espr8,'0' AS Espr9,'0' AS Espr10,'0' AS Espr11; "
            ''inserimento
            Dim cn As OleDbConnection
            Dim cmd As OleDbCommand
            cn = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            cn.Open()
            Try
                cmd = New OleDb.OleDbCommand(CAVO_STR_SQL, cn)
                cmd.ExecuteNonQuery()
            Finally
                cn.Close()
            End Try


            Dim Sql_ORDER_STRING_TMP As String
            ' The reload filter depends on the same toggle. Since 'C.Evo%' matches by prefix,
            ' BRIDGE names, which begin with "BRIDGE", are left out of the plain view.
            Sql_ORDER_STRING_TMP = "SELECT * FROM TABELLA_CAVI "

            If RibbonToggleButton1.Pressed = True Then
                Sql_ORDER_STRING_TMP = Sql_ORDER_STRING_TMP & "WHERE TABELLA_CAVI.CAVO LIKE 'BRIDGE-C.Evo%' "
            Else
                Sql_ORDER_STRING_TMP = Sql_ORDER_STRING_TMP & "WHERE TABELLA_CAVI.CAVO LIKE 'C.Evo%' "
            End If

            ' The ORDER BY text comes from the sort combo handler, so the new row appears wherever
            ' the chosen order places it.
            Sql_ORDER_STRING_TMP = Sql_ORDER_STRING_TMP & "ORDER BY " & QRY_STRING_Order_TabellaCavi

            ' Interconnection edits are saved after the cable grid reloads. They are then reloaded
            ' for whichever cable is current on C1TrueDBGrid1 once the reload has finished.
            Call Load_DataBASE_TC(Sql_ORDER_STRING_TMP)
            Call Update_DataBASE_TI()

            Dim Sql_STRING As String
            Sql_STRING = "Select * From TABELLA_INTERCONNESSIONI " _
                         & "WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' " _
                         & "ORDER BY ID "
            Load_DataBASE_TI(Sql_STRING)
            Call Aggiorna_Riferimenti_Cavi()

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackFrame
            Dim method As System.Reflection.MethodBase = frame.GetMethod
            Dim messaggio As String = ex.Message & vbCrLf _
                                      & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(messaggio)

            MsgBox(messaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & messaggio)
        End Try
    End Sub

    ''' <summary>
    ''' After a confirmation that defaults to No, blanks four text fields on every interconnection
    ''' row of the current cable, then saves and reloads those rows.
    ''' </summary>
    Private Sub RibbonButton17_Click(sender As Object, e As EventArgs) Handles RibbonButton17.Click
        Try
            Application.DoEvents()
            ' An empty cable list exits here, because no current cable exists to read.
            If BindingSource1.Count - 1 = -1 Then Exit Sub
            Dim CAVO_ELIMINATO As String = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            Dim RESPONSE_of_DIALOG As DialogResult = MessageBox.Show("Do you want to delete all interconnection of the current cable ? (" & CAVO_ELIMINATO & ")", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' The wait cursor is set even when the answer is No, and it is restored below.
            Me.Cursor = Cursors.WaitCursor

            If RESPONSE_of_DIALOG = DialogResult.Yes Then
                ' Rows 0 to LAST_ROW - 1 are visited. With AllowAddNew, the count includes the
                ' add-new row: 5 rows plus that row gives 6, so LAST_ROW is 5 and rows 0 to 4 are
                ' cleared. Without it, the +1 makes the loop reach the real last row.
                Dim LAST_ROW As Integer = C1TrueDBGrid2.Splits(0).Rows.Count - 1
                If C1TrueDBGrid2.AllowAddNew = False Then LAST_ROW = LAST_ROW + 1
                Dim I_Row_Ti As Integer = 0

                While I_Row_Ti <> LAST_ROW
                    C1TrueDBGrid2.Row = I_Row_Ti
                    C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = ""
                    C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = ""
                    C1TrueDBGrid2.Columns("NOTE_CONNESSIONE").Value = ""
                    C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = ""
                    I_Row_Ti += 1
                End While

                ' Saves the blanked values before Aggiorna_Riferimenti_Cavi and the reload, so
                ' both of them see the cleared data.
                Call Update_DataBASE_TI()
                Call Aggiorna_Riferimenti_Cavi()

                Dim Sql_STRING As String
                Sql_STRING = "Select * From TABELLA_INTERCONNESSIONI " _
                             & "WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' " _
                             & "ORDER BY ID "
                Call Load_DataBASE_TI(Sql_STRING)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackFrame
            Dim method As System.Reflection.MethodBase = frame.GetMethod
            Dim messaggio As String = ex.Message & vbCrLf _
                                      & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(messaggio)

            MsgBox(messaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & messaggio)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds RibbonComboBox4 as one "start|end" item per interconnection row of the current
    ''' cable, ready for the paste button below.
    ''' </summary>
    Private Sub RibbonButton18_Click(sender As Object, e As EventArgs) Handles RibbonButton18.Click
        Try
            Application.DoEvents()

            If BindingSource1.Count - 1 = -1 Then Exit Sub

            ' LAST_ROW is the index of the last real row. Example: 3 rows plus the add-new row
            ' gives a count of 4, so LAST_ROW is 2 and the loop reads rows 0 to 2.
            Dim LAST_ROW As Integer = C1TrueDBGrid2.Splits(0).Rows.Count - 1
            If C1TrueDBGrid2.AllowAddNew = True Then LAST_ROW = LAST_ROW - 1
            Dim I_Row_Ti As Integer = 0

            Me.Cursor = Cursors.WaitCursor
            Call RibbonComboBox4.Items.Clear() 'svuotamento delle vecchie associazioni

            Dim C1TrueDBGrid2_partenza_connessione, C1TrueDBGrid2_arrivo_connessione As String

            While I_Row_Ti <> LAST_ROW + 1
                C1TrueDBGrid2.Row = I_Row_Ti
                C1TrueDBGrid2_partenza_connessione = C1TrueDBGrid2(I_Row_Ti, "PARTENZA_CONNESSIONE").ToString
                C1TrueDBGrid2_arrivo_connessione = C1TrueDBGrid2(I_Row_Ti, "ARRIVO_CONNESSIONE").ToString

                RibbonComboBox4.Items.Add(C1TrueDBGrid2_partenza_connessione & "|" & C1TrueDBGrid2_arrivo_connessione)
                I_Row_Ti += 1
            End While
            ' The first item is selected only when at least one row was copied, so an empty list
            ' gets no selection.
            If I_Row_Ti <> 0 Then RibbonComboBox4.SelectedIndex = 0

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackFrame
            Dim method As System.Reflection.MethodBase = frame.GetMethod
            Dim messaggio As String = ex.Message & vbCrLf _
                                      & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(messaggio)
            MsgBox(messaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & messaggio)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each stored start|end pair into consecutive interconnection rows, starting at the
    ''' current row, then saves and reloads them. The import flag stays True for the whole run and
    ''' is reset on every exit path.
    ''' </summary>
    Private Sub RibbonButton19_Click(sender As Object, e As EventArgs) Handles RibbonButton19.Click
        Try
            My.Settings.Funzione_Importazione_Connessioni_ATTIVA = True

            Call Update_DataBASE_TC()
            Call Load_DataBASE_WIRE()
            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            If BindingSource1.Count - 1 = -1 Then
                Me.Cursor = Cursors.Default
                My.Settings.Funzione_Importazione_Connessioni_ATTIVA = False
                Exit Sub
            End If

            ' The original row is kept so the grid can be put back there before the final save.
            Dim LAST_ROW_ORIGINAL As Integer = C1TrueDBGrid2.Row 'riga originale
            Dim LAST_ROW As Integer = C1TrueDBGrid2.Row


            For I_Ribbon_array As Integer = 0 To RibbonComboBox4.Items.Count - 1
                ' Selecting each index makes RibbonComboBox4.Text return that item, ready to be
                ' split.
                RibbonComboBox4.SelectedIndex = I_Ribbon_array
                Dim Array_Tampone() As String
                ' Items built by RibbonButton18 always hold one "|", so both parts exist.
                Array_Tampone = Split(RibbonComboBox4.Text, "|")
                Dim PARTENZA_CONNESSIONE As String = Array_Tampone(0)
                Dim ARRIVO_CONNESSIONE As String = Array_Tampone(1)

                ' Rows are written only while LAST_ROW stays at or below C1FlexGrid1's row count
                ' minus 2. Example: starting at row 2 with 6 rows in C1FlexGrid1, rows 2, 3 and 4
                ' are filled and any further items are skipped.
                If LAST_ROW <= C1FlexGrid1.Rows.Count - 2 Then
                    C1TrueDBGrid2.Row = LAST_ROW

                    C1TrueDBGrid2.Columns("REVISIONE_CONNESSIONE").Value = My.Settings.REV_ti
                    ' The cable name comes from My.Settings.USER_CABLE, not from the cable grid.
                    C1TrueDBGrid2.Columns("CAVO").Value = My.Settings.USER_CABLE
                    C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = PARTENZA_CONNESSIONE
                    C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = ARRIVO_CONNESSIONE

                    LAST_ROW = LAST_ROW + 1

                    ' The two double-terminal checks run after each row has both its start and end
                    ' values set.
                    Call Verifica_MorsettiDoppi_Partenza()
                    Call Verifica_MorsettiDoppi_Arrivo()

                End If
            Next

            ' When this menu item is checked, the list is emptied after pasting; otherwise it is
            ' kept so it can be pasted again.
            If ToolStripMenuItem15.Checked = True Then
                'svuoto l'elenco
                Call RibbonComboBox4.Items.Clear() 'svuotamento delle vecchie associazioni
                RibbonComboBox4.Text = ""
            End If


            'UPDATE FINALE
            C1TrueDBGrid2.Row = LAST_ROW_ORIGINAL
            ' The final save runs with the grid back on its original row.
            Call Update_DataBASE_TI()



            Dim Sql_STRING As String
            Sql_STRING = "Select * From TABELLA_INTERCONNESSIONI " _
                         & "WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' " _
                         & "ORDER BY ID "
            Call Load_DataBASE_TI(Sql_STRING)
            My.Settings.Funzione_Importazione_Connessioni_ATTIVA = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            ' The flag is cleared here too, so a failure does not leave the import mode active.
            My.Settings.Funzione_Importazione_Connessioni_ATTIVA = False
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackFrame
            Dim method As System.Reflection.MethodBase = frame.GetMethod
            Dim messaggio As String = ex.Message & vbCrLf _
                                      & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(messaggio)

            MsgBox(messaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & messaggio)
        End Try
    End Sub

End Class
