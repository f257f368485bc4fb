' Menu, navigator and ribbon handlers for a form with two grids: C1TrueDBGrid1 holds cable rows,
' and C1TrueDBGrid2 holds rows with connection start, end and memo columns. Filter items build a
' cable query and hand it to Load_DataBASE_TC. Delete items change the database directly, then
' refresh through Aggiorna_Riferimenti_Cavi and reload the interconnections of the current cable
' with Load_DataBASE_TI. The key-press handler and the bridge item share the '#' marker: typing it
' is blocked, so only the bridge item can append it. Every handler except the key-press one
' reports a failure the same way: it resets the cursor, copies the message with the form and
' method name to the clipboard, shows it and logs it through RegistrazioneEVENTO.
Imports BGA_rep.REPORT_Cavi_evo
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

    Private Sub CableWithChapterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CableWithChapterToolStripMenuItem.Click
        Try
            ' In a network session the filter is refused before the cursor changes, so there is
            ' nothing to restore on this early exit.
            If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                MsgBox("Filter active only in single user session ...", MsgBoxStyle.Information, "Pelrerio Info")
                Exit Sub
            End If

            ' Pending window messages, such as the repaint after the menu closes, are processed
            ' before the blocking load starts.
            Call System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            '*** definizione stringa di Query
            Dim SQL_Query As String
            ' The LEFT JOIN keeps every cable, and the NOT NULL test then keeps only cables whose
            ' QUADRO_RIFERIMENTO matches a QUADRO in CAPITOLI_TABELLA_CAVI. The trailing space
            ' keeps ORDER BY separate from the WHERE clause.
            SQL_Query = ("SELECT TABELLA_CAVI.* FROM TABELLA_CAVI LEFT JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO WHERE ((Not (CAPITOLI_TABELLA_CAVI.QUADRO) Is Null)) ")
            ' The sort clause comes from QRY_STRING_Order_TabellaCavi, so this filter keeps the
            ' same order as the other cable queries that use it.
            SQL_Query = SQL_Query + ("ORDER BY " + QRY_STRING_Order_TabellaCavi)

            ' Load_DataBASE_TC receives the full statement. If it throws, the catch block restores
            ' the default cursor.
            Call Load_DataBASE_TC(SQL_Query)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' The StackFrame built here reports the handler's own method, so the message shows
            ' which menu item failed.
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            ' The error text is placed on the clipboard before the dialog, so the user can paste
            ' it even after closing the box.
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the "with chapter" filter; only the null test is inverted.
    ''' </summary>
    Private Sub CableWithoutChapterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CableWithoutChapterToolStripMenuItem.Click
        Try
            If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                MsgBox("Filter active only in single user session ...", MsgBoxStyle.Information, "Pelrerio Info")
                Exit Sub
            End If

            Call System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            '*** definizione stringa di Query
            Dim SQL_Query As String
            ' The IS NULL test keeps exactly the cables whose reference board has no row in
            ' CAPITOLI_TABELLA_CAVI, the complement of the other filter.
            SQL_Query = ("SELECT TABELLA_CAVI.* FROM TABELLA_CAVI LEFT JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO WHERE (((CAPITOLI_TABELLA_CAVI.QUADRO) Is Null)) ")
            SQL_Query = SQL_Query + ("ORDER BY " + QRY_STRING_Order_TabellaCavi)

            Call Load_DataBASE_TC(SQL_Query)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub TableOfCablesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TableOfCablesToolStripMenuItem.Click
        Try

            Dim Destination_File_Name As String = Nothing

            ' The PDF goes in the project folder and is named after the project with a _TC suffix.
            ' For example, folder F and project P give F\P_TC.pdf.
            Destination_File_Name = My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME + "_TC.pdf"
            Call ReportPDF_TABLEOFCABLE(Destination_File_Name, True)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub InterconnectionListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InterconnectionListToolStripMenuItem.Click
        Try

            Dim Destination_File_Name As String = Nothing

            ' This follows the same naming rule as the cable table report but with a _TI suffix,
            ' so the two reports never overwrite each other.
            Destination_File_Name = My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME + "_TI.pdf"
            Call ReportPDF_INTERCONNECTIONLIST(Destination_File_Name, True)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    ''' <summary>
    ''' All four navigator handlers share one body and differ only in the grid move they perform.
    ''' </summary>
    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        Try
            C1TrueDBGrid1.MoveNext()
            ' The ribbon label's text from its fourth character on is compared with the one-based
            ' grid row, using VB's implicit string-to-number conversion. For example, Row 2 is
            ' compared as 3, and the refresh runs only when the two differ. A non-numeric label
            ' would throw and end in the catch block.
            If C1TrueDBGrid1.Row + 1 <> RibbonLabel1.Text.Substring(3) Then
                ' This test amounts to "the combo box has at least one item": Count 0 gives -1, so
                ' the call is skipped.
                If RibbonComboBox3.Items.Count - 1 <> -1 Then
                    Call ToolStripButton1_Click(sender, e)
                End If
                ' The global view refresh runs whether or not ToolStripButton1_Click was called.
                Call Aggiorna_Visualizzazione_Globale()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        Try
            C1TrueDBGrid1.MoveLast()
            If C1TrueDBGrid1.Row + 1 <> RibbonLabel1.Text.Substring(3) Then
                If RibbonComboBox3.Items.Count - 1 <> -1 Then
                    Call ToolStripButton1_Click(sender, e)
                End If
                Call Aggiorna_Visualizzazione_Globale()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        Try
            C1TrueDBGrid1.MovePrevious()
            If C1TrueDBGrid1.Row + 1 <> RibbonLabel1.Text.Substring(3) Then
                If RibbonComboBox3.Items.Count - 1 <> -1 Then
                    Call ToolStripButton1_Click(sender, e)
                End If
                Call Aggiorna_Visualizzazione_Globale()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        Try
            C1TrueDBGrid1.MoveFirst()
            If C1TrueDBGrid1.Row + 1 <> RibbonLabel1.Text.Substring(3) Then
                If RibbonComboBox3.Items.Count - 1 <> -1 Then
                    Call ToolStripButton1_Click(sender, e)
                End If
                Call Aggiorna_Visualizzazione_Globale()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    ''' <summary>
    ''' The handler builds a one-line description of the selected cable for the QR form.
    ''' </summary>
    Private Sub RibbonButton31_Click(sender As Object, e As EventArgs) Handles RibbonButton31.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Without a project name the grid has nothing meaningful to read. The cursor, already
            ' set to wait, is restored before leaving.
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) = True Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim CAVO, CODICE_CAVO, DA_QUADRO, DA_MORS, A_QUADRO, A_MORS As String
            Dim SEZIONE, LUNGHEZZA, TIPO, DIAMETRO, LIVELLO_CAVO As String

            ' Every value is read from the current row of C1TrueDBGrid1. A DBNull field becomes an
            ' empty string through ToString, so missing data leaves blanks in the text instead of
            ' failing.
            CAVO = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            CODICE_CAVO = C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString
            SEZIONE = C1TrueDBGrid1.Columns("SEZIONE_CAVO").Value.ToString
            TIPO = C1TrueDBGrid1.Columns("TIPO_CAVO").Value.ToString
            DIAMETRO = C1TrueDBGrid1.Columns("DIAMETRO_CAVO").Value.ToString
            LUNGHEZZA = C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value.ToString

            DA_QUADRO = C1TrueDBGrid1.Columns("DA_QUADRO").Value.ToString
            DA_MORS = C1TrueDBGrid1.Columns("DA_MORSETTIERA").Value.ToString
            A_QUADRO = C1TrueDBGrid1.Columns("A_QUADRO").Value.ToString
            A_MORS = C1TrueDBGrid1.Columns("A_MORSETTIERA").Value.ToString
            LIVELLO_CAVO = C1TrueDBGrid1.Columns("LIVELLO_CAVO").Value.ToString

            ' The cable fields are joined in a fixed layout. For example, cable C1 with code K,
            ' section S, type T, diameter D, from Q1 terminal X1 to Q2 terminal X2, noise level N
            ' and length L gives "Cable:C1  (Cod.:K - Sec.:S - Type:T - Diam.:D)  From:Q1
            ' Terminal:X1 / ToQ2 Terminal:X2  (Noise level:N - Length:L)".
            My.Settings.TORMEDOR_QR_Code = "Cable:" + CAVO + "  (Cod.:" + CODICE_CAVO + " - Sec.:" + SEZIONE + " - Type:" + TIPO + " - Diam.:" + DIAMETRO + ")  From:" + DA_QUADRO + " Terminal:" + DA_MORS + " / To" + A_QUADRO + " Terminal:" + A_MORS + "  (Noise level:" + LIVELLO_CAVO + " - Length:" + LUNGHEZZA + ")"

            ' The QR form reads its text from My.Settings.TORMEDOR_QR_Code, so the setting must be
            ' assigned before Show.
            PRJ_QR_Code.Show()
            ' An open QR form read the setting when it was loaded: it gets the current cable's text.
            PRJ_QR_Code.TextBox1.Text = My.Settings.TORMEDOR_QR_Code

            ' The cursor is reset only after the QR form has its text, so the wait cursor covers
            ' the whole hand-off.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try

            ' Pending messages are flushed before the modal question is shown.
            Call System.Windows.Forms.Application.DoEvents()

            ' Defaulting to Button2 makes No the answer on Enter, so an accidental keypress
            ' deletes nothing.
            Dim ris As DialogResult = MessageBox.Show("Do you want to delete all filtered data ?", "Pelrerio Info", _
                                                       MessageBoxButtons.YesNo, _
                                                       MessageBoxIcon.Question, _
                                                       MessageBoxDefaultButton.Button2)
            ' The wait cursor is set for both answers and is reset after the If, so No also ends
            ' with the default cursor.
            Me.Cursor = Cursors.WaitCursor

            If ris = Windows.Forms.DialogResult.Yes Then

                Dim i As Integer
                Dim ultima_riga As Integer

                ' The visible row count of the first split is used, so only the rows the current
                ' filter shows are considered.
                ultima_riga = C1TrueDBGrid1.Splits(0).Rows.Count - 1

                ' The loop runs ultima_riga times. For example, 5 visible rows give ultima_riga =
                ' 4 and four passes, each working on whatever row is at index 0 at that moment.
                For i = 0 To ultima_riga - 1
                    'VAIRIABILI TEMP
                    Dim variabile As String

                    ' Setting Row makes the following Columns(...).Value reads return that row. Each delete
                    ' moves the next filtered row up to row 0.
                    C1TrueDBGrid1.Row = 0

                    ' The cable name must be read before Delete, because afterwards row 0 holds
                    ' the next cable and the related rows would be matched against the wrong name.
                    variabile = CStr(C1TrueDBGrid1.Columns("CAVO").Value.ToString)
                    ' Deleting through the grid removes the cable row; the two child tables below
                    ' are cleared by direct SQL.
                    C1TrueDBGrid1.Delete()
                    ' ToolStripButton1_Click is called after every single delete, not once at the
                    ' end of the loop.
                    Call ToolStripButton1_Click(sender, e)

                    'TABELLA_RIEMPIMENTI
                    Dim strConn As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB + ";Jet OLEDB:Database Password=" + My.Settings.ProjectNAME_ACCDB_PASS
                    ' OLE DB binds '?' placeholders by position, so the name "@CAVO" given below
                    ' is only a label. The cable name travels as a parameter rather than being
                    ' spliced into the SQL text.
                    Dim QUERY As String = "DELETE * FROM TABELLA_RIEMPIMENTI WHERE CAVO = ?"
                    ' The outer cn is reassigned inside the Try, so the Finally closes whichever
                    ' connection cn points to at that moment.
                    Dim cn As New System.Data.OleDb.OleDbConnection(strConn)
                    Try
                        cn.Open()
                        Dim cmd As New System.Data.OleDb.OleDbCommand(QUERY, cn)
                        cmd.Parameters.AddWithValue("@CAVO", variabile)
                        cmd.ExecuteNonQuery()
                        ' The first connection must be closed here: once cn is replaced on the
                        ' next lines, the Finally can no longer reach it.
                        cn.Close()

                        'TABELLA_INTERCONNESSIONI
                        QUERY = "DELETE * FROM TABELLA_INTERCONNESSIONI WHERE CAVO = ?"
                        ' A new connection with the same string serves the second DELETE, which
                        ' removes the cable's rows from TABELLA_INTERCONNESSIONI.
                        cn = New System.Data.OleDb.OleDbConnection(strConn)
                        cn.Open()
                        cmd = New System.Data.OleDb.OleDbCommand(QUERY, cn)
                        cmd.Parameters.AddWithValue("@CAVO", variabile)
                        cmd.ExecuteNonQuery()
                    Finally
                        cn.Close()
                    End Try
                Next

                ' Cable references are recomputed once, after all the deletions.
                Call Aggiorna_Riferimenti_Cavi()

                'QUERY TABELLA INTERCONNESSIONE
                Dim SQL_Query As String
                ' Single quotes in the cable name are doubled, so a name containing an apostrophe
                ' stays inside the SQL string literal. The query reloads the connections of
                ' whichever cable is current after the deletions.
                SQL_Query = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" + C1TrueDBGrid1.Columns("CAVO").Value.ToString.Replace("'", "''") + "' ORDER BY ID "
                Call Load_DataBASE_TI(SQL_Query)
            End If

            Me.Cursor = Cursors.Default
            ' The confirmation appears only when the user chose Yes, after the cursor has already
            ' been restored.
            If ris = Windows.Forms.DialogResult.Yes Then MsgBox("All data deleted ... ", MsgBoxStyle.Information, "Pelrerio Info")

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    Private Sub DeleteAllInterconnectionNoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllInterconnectionNoteToolStripMenuItem.Click
        Try

            Call System.Windows.Forms.Application.DoEvents()

            Dim ris As DialogResult = MessageBox.Show("Do you want to delete all interconnections note ?", "Pelrerio Info", _
                                                       MessageBoxButtons.YesNo, _
                                                       MessageBoxIcon.Question, _
                                                       MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor

            If ris = Windows.Forms.DialogResult.Yes Then

                ' Verifica_Modifiche_DataBASE runs before the UPDATE, which writes to the database
                ' directly rather than through the grids.
                Call Verifica_Modifiche_DataBASE()

                Dim SQL_query As String
                ' The statement has no WHERE clause, so the note is cleared on every
                ' interconnection row of every cable, not just the current one or the filtered
                ' ones.
                SQL_query = "UPDATE TABELLA_INTERCONNESSIONI SET TABELLA_INTERCONNESSIONI.NOTE_CONNESSIONE = Null;"
                ' This uses the shared connection string from My.Settings.TORMEDOR_PRJ_strConn
                ' instead of building one from the project folder and password.
                Dim cn As New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                Try
                    cn.Open()
                    Dim cmd As New System.Data.OleDb.OleDbCommand(SQL_query, cn)
                    cmd.ExecuteNonQuery()
                Finally
                    cn.Close()
                End Try

                ' After the bulk update, RibbonButton23_Click is invoked, followed by the
                ' reference refresh and the reload for the current cable.
                Call RibbonButton23_Click(sender, e)

                Call Aggiorna_Riferimenti_Cavi()

                'QUERY TABELLA INTERCONNESSIONE
                Dim SQL_Query_TI As String
                ' Quotes are doubled here as in the delete handler, and the rows are ordered by
                ' ID.
                SQL_Query_TI = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" + C1TrueDBGrid1.Columns("CAVO").Value.ToString.Replace("'", "''") + "' ORDER BY ID "
                Call Load_DataBASE_TI(SQL_Query_TI)
            End If

            Me.Cursor = Cursors.Default
            If ris = Windows.Forms.DialogResult.Yes Then MsgBox("All interconnections note deleted ... ", MsgBoxStyle.Information, "Pelrerio Info")

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

    ''' <summary>
    ''' '#' is the marker the bridge menu item appends to a terminal. Blocking it at the keyboard
    ''' means the marker can enter C1TrueDBGrid2 only through that item.
    ''' </summary>
    Private Sub C1TrueDBGrid2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1TrueDBGrid2.KeyPress
        Try
            Select Case e.KeyChar
                Case "#"c
                    ' Setting Handled stops the character from reaching the cell editor.
                    e.Handled = True
                    MsgBox("Special Char '#' is reserved for Dynamic Bridge connection ...", MsgBoxStyle.Critical)
            End Select

        Catch ex As Exception
            ' Unlike the other handlers, errors here are only copied and shown, not logged, and
            ' the cursor is not touched.
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub InsertNewBridgeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertNewBridgeToolStripMenuItem.Click
        Try

            Call System.Windows.Forms.Application.DoEvents()

            ' The action depends on the DataField of the selected column in C1TrueDBGrid2. The
            ' start terminal takes its board and terminal block from the DA_ columns of the
            ' current cable.
            If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString = "PARTENZA_CONNESSIONE" Then

                ' For example, DA_QUADRO Q1 and DA_MORSETTIERA X2 give " Bridge connection on
                ' Terminal: Q1 (X2)". The leading space separates it from any existing memo text.
                Dim Memo_Bridge As String = " Bridge connection on Terminal: " + C1TrueDBGrid1.Columns("DA_QUADRO").Value.ToString + " (" + C1TrueDBGrid1.Columns("DA_MORSETTIERA").Value.ToString + ")"

                ' An existing '#' leaves both the value and the memo unchanged, so repeated clicks
                ' cannot add a second marker or a duplicate memo line.
                If CStr(C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value.ToString).Contains("#") = False Then
                    ' For example, a start value of 12 becomes 12#.
                    C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value = C1TrueDBGrid2.Columns("PARTENZA_CONNESSIONE").Value & "#"
                    C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value & Memo_Bridge
                    Call Aggiorna_Visualizzazione_Globale()
                End If
            End If

            ' This is the same step for the end terminal, using the A_ columns. The two DataField
            ' tests cannot both match, so at most one branch runs.
            If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString = "ARRIVO_CONNESSIONE" Then
                Dim Memo_Bridge As String = " Bridge connection on Terminal: " + C1TrueDBGrid1.Columns("A_QUADRO").Value.ToString + " (" + C1TrueDBGrid1.Columns("A_MORSETTIERA").Value.ToString + ")"
                If CStr(C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value.ToString).Contains("#") = False Then
                    C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value = C1TrueDBGrid2.Columns("ARRIVO_CONNESSIONE").Value & "#"
                    C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value = C1TrueDBGrid2.Columns("MEMO_CONNESSIONE").Value & Memo_Bridge
                    Call Aggiorna_Visualizzazione_Globale()
                End If
            End If

            ' The hint appears only when the selected column is neither terminal field. Both
            ' comparisons are evaluated because And does not short-circuit.
            If C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString <> "PARTENZA_CONNESSIONE" And C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString <> "ARRIVO_CONNESSIONE" Then
                MsgBox("Select Terminal for insert Dynamic Bridge connection ...", vbInformation, "Pelrerio Info")
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim stringa As String = (ex.Message + ControlChars.CrLf + "(" & Me.Name & " - " & sf.Name & ")")
            Clipboard.SetText(stringa)
            MsgBox(stringa, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringa)
        End Try
    End Sub

End Class
