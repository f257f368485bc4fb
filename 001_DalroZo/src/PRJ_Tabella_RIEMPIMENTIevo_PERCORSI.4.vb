' Lists cabletray records from TABELLA_PERCORSI in C1TrueDBGrid1 and links them to the default
' instance of PRJ_Tabella_RIEMPIMENTIevo, whose C1TrueDBGrid1 holds the selected cable and whose
' C1TrueDBGrid2 (bound through BindingSource2) holds that cable's route rows from
' TABELLA_RIEMPIMENTI. The insert handler checks the chosen tray against the cable's level and its
' current route. It then parks the route rows from the current position onward in
' TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA, removes them, runs C1Button1_Click, writes the parked
' rows back and reloads. F3 and F4 build LIKE queries for Load_DataBASE, editing enables the save
' button that pushes dataset changes, and the menu items recalculate tray filling.
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo_PERCORSI
    Inherits System.Windows.Forms.Form

    Private Sub C1Button3_Click(sender As Object, e As EventArgs) Handles C1Button3.Click

        Try

            Application.DoEvents()

            ' Runs before any check, so pending edits of this form are stored even when a check
            ' below stops the insert.
            Update_DataBASE()

            Me.Cursor = Cursors.WaitCursor

            '''''verifica corrispondenza livello cavo livello percorso tra voci doppie
            If C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString <> "-" Then
                ' LIVELLO_PERCORSO holds allowed levels joined by "-": "1-3" splits to {"1","3"},
                ' so a cable at level "3" passes and one at level "2" is refused. An exact "-"
                ' skips the check. An empty value splits to one empty item, which matches only an
                ' empty cable level.
                Dim STRINGA() As String = Split(C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString, "-")
                Dim ITEMOK As Boolean = False
                For ITEM = 0 To STRINGA.Count - 1
                    ' The cable level comes from the current row of the filling form's cable grid
                    ' and is compared as plain text, so "3" and "03" do not match.
                    If PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("LIVELLO_CAVO").Value.ToString = STRINGA(ITEM) Then
                        ITEMOK = True
                    End If
                Next
                If ITEMOK = False Then
                    MsgBox("Cabletray not correct for current cable (Verify Noise Level) ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Return
                End If
            End If

            ''''verifica che non sia già presente a sistema il viacavo
            If Not C1TrueDBGrid1.Columns("PERCORSO").Value.ToString = "" Then
                ' Any result other than -1 means the tray already appears in the cable's route
                ' rows, so the same tray cannot be added twice.
                If PRJ_Tabella_RIEMPIMENTIevo.Ricerca_PERCORSO(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString) <> -1 Then
                    MsgBox("Cabletray existing in current routing ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Return
                End If
            Else
                ' With no tray selected the handler leaves quietly, showing no message.
                Me.Cursor = Cursors.Default
                Return
            End If


            'Push current data
            TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA.Clear()
            ' Parks every route row from the current one to the end: with 5 rows and Row = 2, rows
            ' 2, 3 and 4 are kept. Only revision, cable and tray are stored, so any other column
            ' of these rows is lost when they are written back.
            For riga = PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Row To PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Splits(0).Rows.Count() - 1
                TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA.Add(New TORMEDOR_MemoryDATA.TEMP_DATA(PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2(riga, "REVISIONE_RIEMPIMENTO").ToString, PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2(riga, "CAVO").ToString, PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2(riga, "PERCORSO").ToString, "", "", 0, 0, 0, 0, 0))
            Next

            'delete data
            For riga = PRJ_Tabella_RIEMPIMENTIevo.BindingSource2.Count - 1 To PRJ_Tabella_RIEMPIMENTIevo.BindingSource2.Position Step -1
                ' Removing from the last index down to Position keeps each remaining index valid;
                ' going upward would shift the rows still to be removed.
                PRJ_Tabella_RIEMPIMENTIevo.BindingSource2.RemoveAt(riga)
            Next

            'calculate length
            C1Button1_Click(sender, e)


            'pop old data
            If TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA.Count - 1 <> -1 Then
                ' Count - 1 <> -1 just means at least one row was parked. The route table is saved
                ' before the inserts, so the removals and whatever C1Button1_Click changed reach
                ' the database first. If ID grows with each insert, the parked rows then sort
                ' after them in the ORDER BY ID reload below.
                PRJ_Tabella_RIEMPIMENTIevo.Update_DataBASE_RIEMPIMENTI()

                For i1 = 0 To TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA.Count - 1
                    ' OleDb binds "?" markers by position, so the three AddWithValue calls must
                    ' keep the order of the column list.
                    Dim StringSQL As String = "INSERT INTO TABELLA_RIEMPIMENTI " + _
                    "( REVISIONE_RIEMPIMENTO, CAVO, PERCORSO ) " & _
                    "VALUES (?, ?, ?); "

                    Dim mioConnessione As OleDb.OleDbConnection = Nothing
                    ''''sezione insert return ID
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        ' The connection string is chosen by setting for each row, and a new
                        ' connection is opened and closed for every parked row.
                        mioConnessione = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                    Else
                        mioConnessione = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    End If
                    Try
                        mioConnessione.Open()
                        Dim mioAccessCommand As New OleDb.OleDbCommand(StringSQL, mioConnessione)
                        mioAccessCommand.Parameters.AddWithValue("?", TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA(i1).TEMP_STRING_1)
                        mioAccessCommand.Parameters.AddWithValue("?", TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA(i1).TEMP_STRING_2)
                        mioAccessCommand.Parameters.AddWithValue("?", TORMEDOR_MemoryDATA.TORMEDOR_TEMP_DATA(i1).TEMP_STRING_3)
                        mioAccessCommand.ExecuteNonQuery()
                        mioConnessione.Close()
                    Finally
                            ' Dispose runs even when Open or ExecuteNonQuery throws. The exception
                            ' then reaches the outer Catch with earlier rows already inserted and
                            ' later ones not.
                            mioConnessione.Dispose()
                    End Try

                Next

                ' The grid is refreshed before the cable name is read from it for the reload.
                PRJ_Tabella_RIEMPIMENTIevo.Aggiorna_Dati_Griglia()

                'ricarica tabella viacavi secondari su unico viacavo 
                Dim STRINGASQL2 As String = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = '" + Replace(PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") + "' ORDER BY ID "
                ' Reloads only the route rows of the current cable, ordered by ID. Apostrophes are
                ' doubled so a name like O'B becomes 'O''B' in the query.
                PRJ_Tabella_RIEMPIMENTIevo.Load_DataBASE_RIEMPIMENTI(STRINGASQL2)

            End If

            'ricalcolo lunghezza 

            PRJ_Tabella_RIEMPIMENTIevo.RICALCOLO_LUNGHEZZA_CAVO(PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString)


            ' The cable length recalculation and this refresh run even when no rows were parked.
            PRJ_Tabella_RIEMPIMENTIevo.Aggiorna_Dati_Griglia()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' A new StackTrace's frame 0 is this method, so the text names the form and the
            ' handler, e.g. "(form name - C1Button3_Click)".
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")

            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            ' The same text goes to the message box, the event log and the clipboard so the user
            ' can paste it.
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try

    End Sub

    ''' <summary>
    ''' Before a cell edit is committed, sets the revision from the tray type, case-insensitively:
    ''' "p" or "Z" take REV_tp, "T" takes REV_tt, and any other type leaves REVISIONE_PERCORSO as it
    ''' was. Any edit enables the save button.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate

        Try

            If C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "P" Then
                C1TrueDBGrid1.Columns("REVISIONE_PERCORSO").Value = My.Settings.REV_tp
            ElseIf C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "Z" Then
                C1TrueDBGrid1.Columns("REVISIONE_PERCORSO").Value = My.Settings.REV_tp
            ElseIf C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "T" Then
                C1TrueDBGrid1.Columns("REVISIONE_PERCORSO").Value = My.Settings.REV_tt
            End If

            ToolStripButton1.Enabled = True

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()

            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)

            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"

            Clipboard.SetText(finalstring)
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)

        End Try
    End Sub

    Private Sub C1TrueDBGrid1_Click(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.Click

    End Sub

    ''' <summary>
    ''' Double-click runs the same code as C1Button1, but errors are only shown, not logged.
    ''' </summary>
    Private Sub C1TrueDBGrid1_DoubleClick(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.DoubleClick


        Try

            C1Button1_Click(sender, e)

        Catch ex As Exception
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown

        Try

            Application.DoEvents()

            ' F3 without Alt filters the table on the current column only.
            If e.Alt = False And e.KeyCode = Keys.F3 Then

                ' The current cell value is offered as the default answer in the input box.
                Dim CONTENUTO As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim FILTRO As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim NUMERO_COLONNA As Integer = C1TrueDBGrid1.Col


                Dim RICERCA As String
                RICERCA = InputBox("Enter text to search for in the current field." + vbCrLf + _
                                   vbCrLf + _
                                   "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." + vbCrLf + _
                                   vbCrLf + _
                                   "Digit a single asterisk to reorder the entire table according to the current field." + vbCrLf + _
                                   vbCrLf _
                                   , "Pelrerio Info", CONTENUTO)


                ' "*" becomes "%", the LIKE wildcard: "AB*" gives "AB%", matching every tray
                ' starting with AB. A lone "*" becomes "%", which matches all rows and so only
                ' reorders by this column.
                RICERCA = Replace(RICERCA, "*", "%")

                ' InputBox returns an empty string on Cancel, and in VB an empty string compares
                ' equal to Nothing, so Cancel or blank input leaves without reloading.
                If RICERCA = Nothing Then
                    Exit Sub
                Else
                    ' The column's DataField is placed as the field name; only the search text is
                    ' quoted. Results are sorted by the searched column.
                    Dim STRINGASQL2 As String = "Select * From TABELLA_PERCORSI WHERE " + FILTRO + " LIKE '" + Replace(RICERCA, "'", "''") + "' ORDER BY " + FILTRO + "; "
                    Load_DataBASE(STRINGASQL2)
                End If

            End If


            ' F4 without Alt applies the same pattern to every column at once.
            If e.Alt = False And e.KeyCode = Keys.F4 Then

                Dim CONTENUTO As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim FILTRO As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim NUMERO_COLONNA As Integer = C1TrueDBGrid1.Col


                Dim RICERCA As String
                RICERCA = InputBox("Enter text to search for all in the fields of table current ." + vbCrLf + _
                                   vbCrLf + _
                                   "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." + vbCrLf + _
                                   vbCrLf + _
                                   "Digit a single asterisk to reorder the entire table according to the current field." + vbCrLf + _
                                   vbCrLf _
                                   , "Pelrerio Info", CONTENUTO)


                RICERCA = Replace(RICERCA, "*", "%")

                If RICERCA = Nothing Then
                    Exit Sub
                Else

                    Dim FORM_STRING As String = Nothing
                    ' Joins one LIKE term per column with OR, omitting OR after the last: columns
                    ' A, B with "x%" give "TABELLA_PERCORSI.A LIKE 'x%' OR TABELLA_PERCORSI.B LIKE
                    ' 'x%' ". FORM_STRING starts as Nothing, which concatenates as empty.
                    For RICERCA_COLONNA = 0 To C1TrueDBGrid1.Columns.Count - 1

                        If RICERCA_COLONNA = C1TrueDBGrid1.Columns.Count - 1 Then
                            FORM_STRING = FORM_STRING + "TABELLA_PERCORSI." + C1TrueDBGrid1.Columns(RICERCA_COLONNA).DataField.ToString + " LIKE '" + Replace(RICERCA, "'", "''") + "' "
                        Else
                            FORM_STRING = FORM_STRING + "TABELLA_PERCORSI." + C1TrueDBGrid1.Columns(RICERCA_COLONNA).DataField.ToString + " LIKE '" + Replace(RICERCA, "'", "''") + "' OR "
                        End If
                    Next

                    ' Unlike F3, results are sorted by PERCORSO, whichever column was current.
                    Dim STRINGASQL2 As String = "Select * From TABELLA_PERCORSI WHERE " + FORM_STRING + " ORDER BY PERCORSO "
                    Load_DataBASE(STRINGASQL2)
                End If

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1TrueDBGrid1.KeyPress


    End Sub

    ''' <summary>
    ''' After keyboard navigation, refreshes the references and lists the cables routed through the
    ''' tray of the current row; the indexer takes the row and the column name.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try

            Aggiorna_Riferimenti_Percorsi()

            RicercaCaviInViacavi(C1TrueDBGrid1(C1TrueDBGrid1.Row, "PERCORSO".ToString))

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try
    End Sub

    ''' <summary>
    ''' Same refresh as KeyUp, for mouse selection.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try

            Aggiorna_Riferimenti_Percorsi()

            RicercaCaviInViacavi(C1TrueDBGrid1(C1TrueDBGrid1.Row, "PERCORSO".ToString))

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes references only when the grid has rows (Count - 1 &lt;&gt; -1 means Count &gt; 0).
    ''' Unlike KeyUp and MouseClick, it does not list the cables in the tray.
    ''' </summary>
    Private Sub C1TrueDBGrid1_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles C1TrueDBGrid1.RowColChange
        Try

            Application.DoEvents()

            If C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then

                Aggiorna_Riferimenti_Percorsi()

            End If

        Catch ex As Exception

            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ListBox1.Text is the selected cable name. The handler moves the filling form to that cable,
    ''' reloads its route rows and positions the route grid on this form's current tray. A cable
    ''' absent from the cable grid gives a message and changes nothing.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Try

            If ListBox1.Text <> "" Then
                Dim Punto_Riga As Integer = PRJ_Tabella_RIEMPIMENTIevo.Ricerca_CAVO(ListBox1.Text)
                If Punto_Riga <> -1 Then
                    PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Row = Punto_Riga
                    PRJ_Tabella_RIEMPIMENTIevo.Aggiorna_Dati_Griglia()
                    'ricarica tabella viacavi secondari su unico viacavo 
                    Dim STRINGASQL2 As String = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = '" + Replace(PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") + "' ORDER BY ID "
                    PRJ_Tabella_RIEMPIMENTIevo.Load_DataBASE_RIEMPIMENTI(STRINGASQL2)

                    ' Read before the route grid is moved, so the button shows the tray of the
                    ' route grid's current row right after loading.
                    PRJ_Tabella_RIEMPIMENTIevo.RibbonButton8.Text = PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Columns("PERCORSO").Value.ToString
                    PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Row = PRJ_Tabella_RIEMPIMENTIevo.Ricerca_PERCORSO(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString)
                Else
                    MsgBox("Cable (" + ListBox1.Text + ") not present in table of cable ...", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pelrerio Info")
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates filling for every row the grid currently shows, so an F3 or F4 filter limits
    ''' which trays are processed.
    ''' </summary>
    Private Sub AllCabletrayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllCabletrayToolStripMenuItem.Click


        Try

            Application.DoEvents()

            ProgressBar1.Visible = True

            Update_DataBASE()

            Me.Cursor = Cursors.WaitCursor

            If C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then

                ProgressBar1.Visible = True
                ' Maximum is Count - 1 because Value takes the row index: with 10 rows, Maximum is
                ' 9 and Value runs 0 to 9.
                ProgressBar1.Maximum = C1TrueDBGrid1.Splits(0).Rows.Count() - 1
                ProgressBar1.Minimum = 0
                ProgressBar1.Step = 1

                'Massima x  progress bar
                'Minima x  progress bar
                'Corrente x Progress Bar
                'Incremento della progress bar

                For riga = 0 To C1TrueDBGrid1.Splits(0).Rows.Count() - 1

                    Dim PERCORSO As String = C1TrueDBGrid1(riga, "PERCORSO").ToString
                    Dim RIEMPIMENTO_PERCORSO As String = C1TrueDBGrid1(riga, "RIEMPIMENTO_PERCORSO").ToString
                    Dim TIPO_PERCORSO As String = C1TrueDBGrid1(riga, "TIPO_PERCORSO").ToString.ToUpper
                    Dim DIMENSIONE_PERCORSO As String = C1TrueDBGrid1(riga, "DIMENSIONE_PERCORSO").ToString
                    Dim LUNGHEZZA_PERCORSO As String = C1TrueDBGrid1(riga, "LUNGHEZZA_PERCORSO").ToString
                    Dim LIVELLO_PERCORSO As String = C1TrueDBGrid1(riga, "LIVELLO_PERCORSO").ToString
                    ' The grid is not written here; the whole table is reloaded after the loop
                    ' instead.
                    Ricalcolo_Riempimento_Percorso(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)

                    ProgressBar1.Value = riga

                Next
                ' The success message appears only when the grid had rows.
                MsgBox("Filling ricalculation successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")

            End If
            ProgressBar1.Visible = False


            Dim STRINGASQL2 As String = "SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO "
            ' The full reload, ordered by PERCORSO, also drops any F3 or F4 filter.
            Load_DataBASE(STRINGASQL2)


            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try


    End Sub

    ''' <summary>
    ''' Recalculates only the current row: the return value of Ricalcolo_Riempimento is written to
    ''' its RIEMPIMENTO_PERCORSO cell. No wait cursor is shown.
    ''' </summary>
    Private Sub SingleCabletrayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SingleCabletrayToolStripMenuItem.Click


        Try

            Application.DoEvents()

            ' Stores earlier edits before the row's values are read.
            Update_DataBASE()


            Dim PERCORSO As String = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
            Dim RIEMPIMENTO_PERCORSO As String = C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString
            Dim TIPO_PERCORSO As String = C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper
            Dim DIMENSIONE_PERCORSO As String = C1TrueDBGrid1.Columns("DIMENSIONE_PERCORSO").Value.ToString
            Dim LUNGHEZZA_PERCORSO As String = C1TrueDBGrid1.Columns("LUNGHEZZA_PERCORSO").Value.ToString
            Dim LIVELLO_PERCORSO As String = C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString
            C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value = Ricalcolo_Riempimento(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
            ' This second save writes the new filling value just placed in the grid.
            Update_DataBASE()
            MsgBox("Filling ricalculation successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
            Clipboard.Clear()
            Clipboard.SetText(finalstring)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the cabletray table and disables the button until BeforeColUpdate enables it again.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            '---presuntamente questa riga dà l'errore---
            BindingSource1.EndEdit()
            '------------------------------------------

            'if I dataset non ha alcun cambiamento avvenuto non aggiorno 
            If Not IsNothing(TORMEDOR_dataset.GetChanges) Then
                ' With AcceptChangesDuringUpdate, written rows are marked unchanged, so the next
                ' GetChanges returns Nothing and a repeated click sends nothing.
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_PERCORSI")
                ' The command built here is used by later Update calls.
                TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand

            End If
            ToolStripButton1.Enabled = False

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            Clipboard.SetText(finalstring)
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
        End Try


    End Sub

    ''' <summary>
    ''' Builds the warning text on every change but shows it only when the box is unchecked. When
    ''' network mode is active, an extra line says global recalculation is disabled there.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        Try


            Dim Titolo As String

            If My.Settings.User_NETWORK_active = True Then
                Titolo = "   ATTENTION " & vbCrLf & _
                "   in network version recalculation global " & vbCrLf & _
                "   filling is disabled automatically ..." & vbCrLf
            Else
                Titolo = "   ATTENTION ..." & vbCrLf
            End If

            Titolo = Titolo & vbCrLf

            Titolo = Titolo & "   Disabling the function does not perform " & vbCrLf & _
                "   automatic recalculation of filling." & vbCrLf


            Titolo = Titolo & vbCrLf & _
                "   In the next work session routing " & vbCrLf & _
                "   recalculate filling for ALL or MARKED Cabletray." + vbCrLf

            If CheckBox1.Checked = False Then
                MsgBox(Titolo, MsgBoxStyle.Exclamation, "Pelrerio Info")
            End If


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame
            sf = st.GetFrame(0)
            Dim finalstring As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.GetMethod.Name + ")"
            Clipboard.SetText(finalstring)
            MsgBox(finalstring, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + finalstring)
        End Try
    End Sub

End Class
