''' <summary>
''' Window over the CARTIGLIO_TABELLA_PASSERELLE table. It holds one in-memory dataset at a time,
''' and edits stay in memory until Save, a search or View All reload prompt or the close prompt writes them.
''' </summary>
Public Class PRJ_Revisione_PASSevo

#Region "BGA_rev - Define General Variables"

    'Connessioni database
    Private BGA_connection As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Holds the adapter from the most recent successful Load_DataBASE. Update_DataBASE,
    ''' Verifica_Modifiche_DataBASE and SaveDBbutton_Click all write through it, so a save always
    ''' targets the query that was loaded last.
    ''' </summary>
    Private BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Holds the single table CARTIGLIO_TABELLA_PASSERELLE that the grid shows. Every save path
    ''' tests GetChanges on it to decide whether anything needs writing.
    ''' </summary>
    Private BGA_dataset As System.Data.DataSet
    ''' <summary>
    ''' Generates the INSERT, UPDATE and DELETE commands from the adapter's SELECT. It must always
    ''' be the builder created for BGA_dataadapter, or the generated commands would not match the
    ''' loaded columns.
    ''' </summary>
    Private BGA_builder As System.Data.OleDb.OleDbCommandBuilder
    'Seconda connessione database
    Private BGA_connection_db2 As System.Data.OleDb.OleDbConnection
    Private BGA_dataadapter_db2 As System.Data.OleDb.OleDbDataAdapter
    Private BGA_dataset_db2 As System.Data.DataSet
    Private BGA_builder_db2 As System.Data.OleDb.OleDbCommandBuilder

    'Stringa di costruzione della query
    Private QRY_STRING_Order As String = Nothing

#End Region

#Region "Carica Database/Aggiorna Griglia"

    ''' <summary>
    ''' Sets My.Settings.BGA_LastQRY before anything can fail, so even a query that then fails is
    ''' recorded there. It builds a new adapter, command builder and dataset, fills one table named
    ''' CARTIGLIO_TABELLA_PASSERELLE, rebinds BindingSource1 and the grid, and closes the
    ''' connection. Replacing the dataset discards any unsaved edits, so
    ''' ViewAllToolStripMenuItem_Click, both search keys and the duplicate path run
    ''' Verifica_Modifiche_DataBASE or a save before calling it. On any error it shows a message and
    ''' copies it to the clipboard.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            'Imposto impostazioni di progetto
            My.Settings.BGA_LastQRY = QRY_STRING
            ' The query text is passed through unchanged. The search handlers have already turned
            ' * into % and doubled any quotes.
            Dim QRY_SQL As String = QRY_STRING
            'Apro connessione col database
            BGA_connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            ' The connection is opened explicitly for Fill and closed at the end of the Try, or in
            ' the Catch. Later saves through the adapter therefore start with a closed connection,
            ' and the adapter opens and closes it itself.
            BGA_connection.Open()
            'Apro dataset
            Dim newDataset As New DataSet
            'Apro dataadapter associato alla connessione
            Dim newAdapter As New System.Data.OleDb.OleDbDataAdapter(QRY_SQL, BGA_connection)
            'Apro builder associato all'adapter
            Dim newBuilder As New System.Data.OleDb.OleDbCommandBuilder(newAdapter)
            'Compilo il dataset dall'adapter
            newAdapter.Fill(newDataset, "CARTIGLIO_TABELLA_PASSERELLE")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            ' The adapter and builder are swapped together with the dataset. A later Update then
            ' uses commands generated from this query's SELECT, which match the columns now in the
            ' grid.
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            'Filtro i dati e li inserisco nel bindingsource
            Me.BindingSource1.DataSource = BGA_dataset
            'Compilo la datasource della griglia con i dati del bindingsource
            Me.BindingSource1.DataMember = "CARTIGLIO_TABELLA_PASSERELLE"
            'Do come sorgente dati alla griglia, il bindingsource
            Me.C1TrueDBGrid1.DataSource = Me.BindingSource1
            ' The True argument asks the grid to keep its current column set instead of rebuilding
            ' it from the table. This keeps the layout loaded from XML in the Load handler.
            Me.C1TrueDBGrid1.SetDataBinding(Me.BindingSource1, "CARTIGLIO_TABELLA_PASSERELLE", True)
            'Chiudo connessione col database
            BGA_connection.Close()
        Catch ex As Exception
            ' BGA_connection can still be Nothing if the first call fails while constructing it,
            ' so it is checked before Close.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame created with no arguments describes the method it runs in, so sf.Name
            ' is "Load_DataBASE". A failed query therefore shows "<error text>", a line break, and
            ' then "(<form name> - Load_DataBASE)".
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            ' The same text shown in the dialog is also placed on the clipboard, so the user can
            ' paste the exact error. Every other handler in the form follows this pattern unless
            ' noted.
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub


    ''' <summary>
    ''' Called after arrow-key navigation, mouse clicks, the initial load, searches and deletes. It
    ''' mirrors the current cell's text on RibbonButton1, which RibbonButton1_Click copies, and
    ''' shows its position in the two labels.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        'Procedura: aggiorna nella barra di stato il contenuto, la riga e la colonna della cella corrente.
        Try
            'Aggiorno griglia classica
            RibbonButton1.Text = C1TrueDBGrid1.Item(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString()
            ' The grid's Row and Col are zero-based, so the labels add 1. Row 0 and column 2
            ' display as "Row 1" and "Col 3".
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending changes without asking, unlike Verifica_Modifiche_DataBASE. It does not touch
    ''' SaveDBbutton, which SaveDBbutton_Click disables after its own write.
    ''' </summary>
    Public Sub Update_DataBASE()
        'Procedura eseguita per aggiornare le modifiche nel database
        Try
            ' Lets pending window messages run before the cursor changes and the save blocks the
            ' UI thread.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Pushes the row still being edited through the binding source into the DataTable.
            ' Without this, the last edited row would not appear in GetChanges and would stay
            ' unsaved.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row is added, modified or deleted. An untouched
            ' table therefore makes no call to the database.
            If Not IsNothing(BGA_dataset.GetChanges) Then
                'Apro dataadapter associato alla connessione
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                ' Runs the builder's INSERT, UPDATE or DELETE for each changed row. Because the
                ' connection was closed after loading, the adapter opens and closes it around the
                ' write.
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_PASSERELLE")
                'Apro builder associato all'adapter
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            ' Resetting the cursor here and in the Catch ensures the WaitCursor set above never
            ' outlives the method.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before writing. Yes saves in the same way as Update_DataBASE. No leaves the changes
    ''' only in memory, so they are lost when the caller reloads through Load_DataBASE or when the
    ''' form closes. Callers are the View All reload, the F3 and F4 searches, and FormClosed.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        'Procedura che verifica se ci sono modifiche eseguite nel database non salvate
        Try
            Application.DoEvents()

            'Ricevo le modifiche dal bindingsource
            BindingSource1.EndEdit()

            'verifico se i campi sono stati modificati
            If Not IsNothing(BGA_dataset.GetChanges) Then
                Dim Test_Modfy_InProj As System.Windows.Forms.DialogResult
                ' Button1 (Yes) is the default, so pressing Enter saves.
                Test_Modfy_InProj = System.Windows.Forms.MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
                ' Any answer other than Yes skips the write, and the edits remain in BGA_dataset
                ' until the next reload replaces it.
                If Test_Modfy_InProj = System.Windows.Forms.DialogResult.Yes Then
                    'Apro dataadapter associato alla connessione
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    ' Same write as in Update_DataBASE. Saved rows become Unchanged, so the prompt
                    ' does not reappear for them.
                    BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_PASSERELLE")
                    'Apro builder associato all'adapter
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                End If
            End If
        Catch ex As Exception
            ' This method never sets the WaitCursor, but it resets the cursor in case a caller
            ' left it set.
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

#End Region

#Region "Zoom Gestione"

    ''' <summary>
    ''' Base row height recorded once at the end of the Load handler. Every zoom multiplies these
    ''' base values rather than the current ones, so zoom steps do not compound. With a base of 20,
    ''' choosing 150% gives 30, and then choosing 50% gives 10, not 15.
    ''' </summary>
    Private BGA_Zoom_rowHeight As Integer
    ''' <summary>
    ''' Base record-selector width, recorded together with the row height.
    ''' </summary>
    Private BGA_Zoom_recSelWidth As Integer
    ''' <summary>
    ''' Base point size of the Normal style font.
    ''' </summary>
    Private BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' One Single per display column of split 0, in display order. BGA_Zoom reads it by the same
    ''' position, so its count must match the grid's display columns.
    ''' </summary>
    Private BGA_Zoom_colWidths As New ArrayList

    '===============================================================
    'SUBROUTINE: BGA_Zoom
    '===============================================================
    'Zooms TrueDBGrid row height and column width
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        ' Scales row height, record-selector width, font size and every column width of split 0 by
        ' pcnt, starting from the base values recorded at load. A pcnt of 1.0 restores the layout
        ' exactly.
        Try
            ' Integer times Single gives a Single, which is converted back to Integer on
            ' assignment with round-half-to-even. A base height of 17 at 50% gives 8.5, stored as
            ' 8.
            Me.C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            Me.C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt

            ' Builds a new font from the same family at the scaled size, for example 8.25 × 1.2 =
            ' 9.9 points. The family-and-size constructor yields a regular style.
            Me.C1TrueDBGrid1.Styles("Normal").Font = New Font(Me.C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            Dim i As Integer
            ' The loop is bounded by the grid's current column count. If the grid has more columns
            ' than stored widths, the ArrayList index throws and the Catch reports it. By then the
            ' row height and font are already scaled.
            For i = 0 To Me.C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' CSng unboxes the Single stored at load time.
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CSng(BGA_Zoom_colWidths(i)) * pcnt
            Next i
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    '===============================================================
    'FUNCTION: Zoom events
    '===============================================================
    'Event occurs when Zoom50 is clicked 
    Private Sub Zoom50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        ' The nine zoom items act as a radio group: each handler checks its own item, clears the
        ' other eight, then calls BGA_Zoom with its factor. A base column width of 100 becomes 50
        ' here.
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
            '
            BGA_Zoom(0.5)

        Catch ex As Exception
            ' The zoom handlers report errors with the raw message and an exclamation icon,
            ' without the method name the other handlers add.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom60.Click
        ' Same pattern at 60%. A base width of 100 becomes 60, and a base row height of 20 becomes
        ' 12.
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
            '
            BGA_Zoom(0.6)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom70.Click
        ' Same pattern at 70%. A base width of 100 becomes 70.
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
            '
            BGA_Zoom(0.7)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom80.Click
        ' Same pattern at 80%. A base font of 10 points becomes 8.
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
            '
            BGA_Zoom(0.8)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom90.Click
        ' Same pattern at 90%. A base width of 100 becomes 90.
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
            '
            BGA_Zoom(0.9)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100.Click
        ' Restores the recorded base sizes. Zoom100 checked is also the only state in which
        ' FormClosed saves the layout file.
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
            '
            BGA_Zoom(1.0)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom120.Click
        ' Same pattern at 120%. A base row height of 20 becomes 24.
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = True
            Zoom150.Checked = False
            Zoom200.Checked = False
            '
            BGA_Zoom(1.2)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom150.Click
        ' Same pattern at 150%. A base width of 100 becomes 150.
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = True
            Zoom200.Checked = False
            '
            BGA_Zoom(1.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom200.Click
        ' Same pattern at 200%. Every base size is doubled.
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = True
            '
            BGA_Zoom(2.0)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Tools"

    'VIEW_ALL
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        ' Clears every column filter, offers to save pending edits, then reloads the whole table
        ' ordered by ID. Load_DataBASE and Verifica_Modifiche_DataBASE show their own errors. The
        ' empty Catch here produces no message of its own.
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            'Tolgo tutti gli eventuali filtri di colonna
            For i As Integer = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                ' Filters are cleared first, so the reloaded full table is not hidden again by a
                ' filter left in the grid.
                Me.C1TrueDBGrid1.Columns(i).FilterText = ""
                Me.C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next i

            'NEW_TABLE_COST
            Dim QRY_STRING As String
            ' The same query the Load handler uses, so View All returns the grid to its initial
            ' contents.
            QRY_STRING = "Select * From CARTIGLIO_TABELLA_PASSERELLE ORDER BY ID"
            ' Must run before the reload, because Load_DataBASE replaces the dataset and would
            ' drop unsaved edits.
            Verifica_Modifiche_DataBASE()
            Load_DataBASE(QRY_STRING)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    'COLUMN FILTER
    Private Sub ColumnFilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        ' Toggles the grid's per-column filter dropdowns, with multi-select, on or off, and
        ' mirrors the state in the menu item's check mark.
        Try
            Dim cont As Integer
            cont = 0
            ' The new state is computed once from the check mark before the loop. Setting Checked
            ' inside the loop therefore cannot flip the direction partway through. With zero
            ' columns the loop does not run and the check mark stays as it was.
            Dim filterOn As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            While cont <> Me.C1TrueDBGrid1.Columns.Count
                If filterOn Then
                    Me.C1TrueDBGrid1.Columns(cont).FilterDropdown = True
                    Me.C1TrueDBGrid1.Columns(cont).FilterMultiSelect = True
                    ColumnFilterToolStripMenuItem.Checked = True
                Else
                    Me.C1TrueDBGrid1.Columns(cont).FilterDropdown = False
                    Me.C1TrueDBGrid1.Columns(cont).FilterMultiSelect = False
                    ColumnFilterToolStripMenuItem.Checked = False
                End If
                cont = cont + 1
            End While
        Catch ex As Exception
            MyBase.Cursor = System.Windows.Forms.Cursors.Default
            Dim st As System.Diagnostics.StackFrame = New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    'EXPORT
    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            ' Hands the export entirely to the grid's own ExportTo routine.
            Me.C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    ' Exit Button
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing raises FormClosed, which runs the save prompt, the layout save and the
            ' hand-off of the revision value to the parent window.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

#End Region

#Region "Button SaveDbifModified - Verifico salvataggio dati e Gestione Filtro"

    ''' <summary>
    ''' Fires when a cell edit is about to be committed to the row. Save is enabled from then on,
    ''' and only SaveDBbutton_Click and the duplicate handler disable it again.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

#End Region

#Region "Gestione Tasti di scelta rapida Tastiera"

    'FIX_shortcut
    'Griglia 1 - Procedura principale dei tasti Funzionali MACRO
    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        ' F3 searches the current column and F4 searches every column, both by reloading from the
        ' database. Shift+F1 copies the cell, F1 pastes the clipboard into it, and Ctrl+F1 pastes
        ' with editing active. The tests are separate Ifs, so Ctrl+F1 also satisfies the
        ' Shift=False F1 test and both paste branches run, the second leaving the editor active.
        Try
            Dim Find_Data As String
            Dim Find_Column As String
            Dim Find_Item As Integer
            'Replace Data tasto F3  = RPL_sel_data()
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                ' Runs before the reload, because Load_DataBASE will replace the dataset holding
                ' any unsaved edits.
                Verifica_Modifiche_DataBASE()
                ' The current cell's value becomes the default text of the input box.
                Find_Data = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                ' DataField is the database column name, used in both WHERE and ORDER BY.
                Find_Column = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Find_Item = C1TrueDBGrid1.Col
                Find_Data = InputBox("Enter text to search for in the current field." & vbCrLf &
                vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf &
                vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", Find_Data)
                ' The user's * becomes %, the wildcard the LIKE query uses. "AB*" becomes "AB%"
                ' and matches values starting with AB. A lone "*" becomes "%", which matches every
                ' non-null value and reloads the table sorted by this column. Text without *
                ' matches only exactly.
                Find_Data = Replace(Find_Data, "*", "%") 'eventualmente cambio * in % 
                'Verifico risposta InputBox e coerenza
                If Find_Data = Nothing Then Exit Sub
                ' Doubling single quotes keeps the literal intact, so DON'T is sent as 'DON''T'.
                Find_Data = Replace(Find_Data, "'", "''")
                Dim QRY_STRING As String
                Me.Cursor = Cursors.WaitCursor
                'Seleziono la tabella filtrata con la query
                QRY_STRING = "SELECT * FROM CARTIGLIO_TABELLA_PASSERELLE WHERE [" & "CARTIGLIO_TABELLA_PASSERELLE." & Find_Column & "] Like '" & Find_Data & "' ORDER BY " & Find_Column
                Load_DataBASE(QRY_STRING)
                ' Right after a fresh load GetChanges finds nothing, so this writes nothing.
                Update_DataBASE()
                ' Refreshes the status labels for the cell that is current after the reload.
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If
            'Replace Data tasto F4  = RPL_sel_row()
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                ' Same prompt as F3, for the same reason.
                Verifica_Modifiche_DataBASE()
                ' As with F3, the current cell supplies the default text. Its column only sets the
                ' sort order here.
                Find_Data = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Find_Column = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Find_Item = C1TrueDBGrid1.Col
                Find_Data = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf &
                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf &
                "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", Find_Data)
                ' Same * to % conversion as F3, applied to every column's condition.
                Find_Data = Replace(Find_Data, "*", "%") 'eventualmente cambio * in % 
                'Verifico risposta InputBox e coerenza
                If Find_Data = Nothing Then Exit Sub
                ' Quotes are doubled once, and the same escaped text is reused in every condition.
                Find_Data = Replace(Find_Data, "'", "''")
                Dim QRY_STRING As String
                'Costruisco la stringa di ricerca per la query SQL
                QRY_STRING = "SELECT * FROM CARTIGLIO_TABELLA_PASSERELLE "
                QRY_STRING = QRY_STRING & "WHERE "
                ' Starts as Nothing. Concatenating with & treats Nothing as an empty string, so
                ' the first condition needs no special case.
                Dim QRY_STRING_Array As String = Nothing
                'Ciclo con tutte le variabili e le concateno
                For i As Integer = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                    ' Only the last column omits " OR ". Its trailing space lets "ORDER BY" join
                    ' cleanly. With columns ID, REVISIONE and DATA and input X, the text is
                    ' "[...ID] LIKE 'X' OR [...REVISIONE] LIKE 'X' OR [...DATA] LIKE 'X' ".
                    If i = Me.C1TrueDBGrid1.Columns.Count - 1 Then
                        QRY_STRING_Array = QRY_STRING_Array & "[" & "CARTIGLIO_TABELLA_PASSERELLE." & Me.C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & Find_Data & "' "
                    Else
                        QRY_STRING_Array = QRY_STRING_Array & "[" & "CARTIGLIO_TABELLA_PASSERELLE." & Me.C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & Find_Data & "' OR "
                    End If
                Next i
                'Compongo la query e la esegue
                QRY_STRING = QRY_STRING + QRY_STRING_Array + "ORDER BY " & Find_Column
                ' Loads rows where any grid column matches, sorted by the column that was current.
                Load_DataBASE(QRY_STRING)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If
            'Paste Data tasto SHIFT+F1 paste view field
            If e.Shift = True And e.KeyCode = Keys.F1 Then
                'non in editazione
                Clipboard.Clear()
                ' A null or empty cell leaves the clipboard empty after the Clear above.
                If Convert.ToString(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then
                    ' Clipboard.SetText rejects an empty string, which is why the test above
                    ' guards it.
                    Clipboard.SetText(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString)
                End If
            End If
            'Replace Data tasto  F1 = RPL_sel_clipboard()
            If e.Shift = False And e.KeyCode = Keys.F1 Then
                'non in editazione
                C1TrueDBGrid1.EditActive = False
                ' Leaves edit mode and then writes the clipboard text straight into the current
                ' cell's value. GetText returns an empty string when the clipboard holds no text,
                ' which blanks the cell.
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText()
            End If
            'Replace Data tasto CTRL+ F1 = RPL_sel_clipboard()
            If e.Shift = False And e.Control = True And e.KeyCode = Keys.F1 Then
                'In editazione
                C1TrueDBGrid1.EditActive = True
                ' Same paste, but with the editor active, so the text lands in the open editor.
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Handled on KeyUp, so the grid has already moved the current cell when the labels are
            ' refreshed.
            If e.KeyCode = Keys.Down _
             Or e.KeyCode = Keys.Up _
             Or e.KeyCode = Keys.PageUp _
             Or e.KeyCode = Keys.PageDown _
             Or e.KeyCode = Keys.Left _
             Or e.KeyCode = Keys.Right _
             Or e.KeyCode = Keys.Home _
             Or e.KeyCode = Keys.End _
             Then
                'Aggiorna dati griglia 1
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        ' A click can change the current cell, so the status labels are refreshed.
        Try
            'Aggiorna dati griglia 1
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

#End Region

#Region "Button CurrentCell Azione Copy"

    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        'Copia il contenuto della cella corrente nella clipboard
        Clipboard.Clear()
        ' RibbonButton1's text is the current cell text set by Aggiorna_Dati_Griglia. The empty
        ' check avoids SetText's rejection of empty strings, leaving the clipboard cleared
        ' instead.
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

#End Region

#Region "Button SaveDbifModified - Verifico salvataggio dati e Apri Connessione/Database Dialog"

    ''' <summary>
    ''' Same write as Update_DataBASE, plus disabling SaveDBbutton. The delete-all loop and the
    ''' duplicate handler call it directly. If the write throws, the disable is skipped and Save
    ''' stays enabled.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor
            ' Commits the row being edited so it appears in GetChanges.
            Me.BindingSource1.EndEdit()

            ' Only a dataset with pending changes reaches the database.
            If Not IsNothing(Me.BGA_dataset.GetChanges) Then
                'Apro dataadapter associato alla connessione
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_PASSERELLE")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            ' Disabled only after a successful pass, including when nothing needed saving.
            Me.SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

#End Region

#Region "Delete Filtered Data"

    ''' <summary>
    ''' Asks with No as the default, then deletes every row the grid currently shows, meaning those
    ''' passing its column filters. It saves after each single delete. A failure partway leaves the
    ''' earlier deletions already written to the database.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Dim Test_Modfy_InProj As System.Windows.Forms.DialogResult
            Test_Modfy_InProj = System.Windows.Forms.MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If Test_Modfy_InProj = System.Windows.Forms.DialogResult.Yes Then
                ' Counts down from the last shown row, so deleting a row never shifts the index of
                ' rows still to be visited. Three shown rows are visited as 2, 1, 0. With none,
                ' the loop is skipped but the final message still appears.
                For i As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1 To 0 Step -1
                    ' Makes row i current, because Delete acts on the current row.
                    C1TrueDBGrid1.Row = i
                    C1TrueDBGrid1.Delete()
                    ' Passes this handler's own arguments into the save handler. Each deletion is
                    ' written immediately.
                    SaveDBbutton_Click(sender, e)
                Next
                ' The grid now shows no rows from the filter, and the status labels are refreshed.
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' The navigator's delete only marks the row deleted in memory. Enabling Save lets the user
        ' write it; otherwise it waits for the close prompt or a reload prompt.
        SaveDBbutton.Enabled = True
    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Spooling
        'Imposta intestazioni di colonna
        With C1TrueDBGrid1.PrintInfo
            ' Keeps the page-header font's name and size but makes it bold.
            Dim m_headerfont As Font = New Font(.PageHeaderStyle.Font.Name, .PageHeaderStyle.Font.Size, FontStyle.Bold)
            .PageHeaderStyle.Font = m_headerfont
            .PageHeader = "Project - REVISION db CableTray filling list"
            ' Column headers repeat at the top of every printed page.
            .RepeatColumnHeaders = True
            .PageFooter = "Page: " + "\p" 'AutoVB: /p=page/pc=count
            ' Prints with the grid's print styles instead of its on-screen colours.
            .UseGridColors = False
            'Set landscape
            .PageSettings.Landscape = True
            ' set paper size
            .PageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A3", 1170, 1655)
            ' Opens the preview with all settings above already applied. The A3 size is 1170 by
            ' 1655 hundredths of an inch, that is 11.70 by 16.55 inches, turned sideways by
            ' Landscape.
            .PrintPreview()
        End With
    End Sub


#End Region

    ''' <summary>
    ''' Fills the header fields of the current row from the project settings, so the newly added row
    ''' must be the current one when this runs. DATA receives the date as short-date text of the current culture.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_MouseUp(sender As Object, e As MouseEventArgs) Handles BindingNavigatorAddNewItem.MouseUp
        Try
            Application.DoEvents()
            Dim dateString As String = Date.Now.ToString("d")
            ' Compila intestazione nuova Revisione
            Me.C1TrueDBGrid1.Columns("DESCRIZIONE").Value = "Rev.Description"
            Me.C1TrueDBGrid1.Columns("DATA").Value = dateString
            ' The customer, job, description, approver, checker and reference date all come from
            ' project settings, so every new row starts from the same project data.
            Me.C1TrueDBGrid1.Columns("CLIENTE_1").Value = My.Settings.Project_Info_CUSTOMER
            Me.C1TrueDBGrid1.Columns("CODICE_CLIENTE").Value = My.Settings.Project_Info_JOB
            Me.C1TrueDBGrid1.Columns("TITOLO_1").Value = My.Settings.Project_Info_DESCRIPTION
            Me.C1TrueDBGrid1.Columns("TECNICO").Value = My.Settings.Project_Info_REVAPPROVED
            Me.C1TrueDBGrid1.Columns("RIFERIMENTO_CHECK").Value = My.Settings.Project_Info_REVCHECKED
            Me.C1TrueDBGrid1.Columns("RIFERIMENTO_DATA").Value = My.Settings.Project_Info_DATE

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_Click(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.Click

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Copies every row whose REVISIONE equals the current row's into new rows with REVISIONE
        ' 'XX' and today's date. Pending edits are saved first and the full table is reloaded
        ' afterwards. The confirmation defaults to No.
        Try
            ' Get the current date:
            Dim dateString As String = Date.Now.ToString("yyyy-MM-dd")
            Application.DoEvents()
            Dim Test_Modfy_InProj As System.Windows.Forms.DialogResult
            Test_Modfy_InProj = System.Windows.Forms.MessageBox.Show("Do you want duplicate current Revision ?", "DalroZo Info", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            ' As in the delete handler, the cursor is reset after the If on both answers.
            Me.Cursor = Cursors.WaitCursor
            If Test_Modfy_InProj = System.Windows.Forms.DialogResult.Yes Then
                'Salvo precedenti modifiche nel database
                SaveDBbutton_Click(sender, e)
                'Costruisco la stringa di selezione sql
                Dim TabQSQL As String 'variabile temporanea
                ' Every matching row is copied, so a revision stored in several rows is duplicated
                ' as several rows. ID is not in the column list, so new rows get whatever the
                ' table assigns to ID by itself. If nothing matches, nothing is inserted, yet the
                ' success message still follows. The current REVISIONE has its quotes doubled
                ' before embedding.
                TabQSQL = "INSERT INTO CARTIGLIO_TABELLA_PASSERELLE ( REVISIONE, DESCRIZIONE, DATA, TECNICO, RIFERIMENTO_DATA, RIFERIMENTO_DISEGNO, RIFERIMENTO_CHECK, CLIENTE_1, CLIENTE_2, CODICE_CLIENTE, CODICE_DISEGNO, CODICE_EQUAL, OBTEINED_FROM, SUBSTITUITE_FOR, REPLACED_BY, REVISIONE_CORRENTE, NUMERO_PAGINA1, TITOLO_1, TITOLO_2, TITOLO_3, REPLACES, SCALE_DOC, FORMAT, SHEETS ) Select 'XX' As Espr1, CARTIGLIO_TABELLA_PASSERELLE.DESCRIZIONE, #" + dateString + "# As Espr2 , CARTIGLIO_TABELLA_PASSERELLE.TECNICO, CARTIGLIO_TABELLA_PASSERELLE.RIFERIMENTO_DATA, CARTIGLIO_TABELLA_PASSERELLE.RIFERIMENTO_DISEGNO, CARTIGLIO_TABELLA_PASSERELLE.RIFERIMENTO_CHECK, CARTIGLIO_TABELLA_PASSERELLE.CLIENTE_1, CARTIGLIO_TABELLA_PASSERELLE.CLIENTE_2, CARTIGLIO_TABELLA_PASSERELLE.CODICE_CLIENTE, CARTIGLIO_TABELLA_PASSERELLE.CODICE_DISEGNO, CARTIGLIO_TABELLA_PASSERELLE.CODICE_EQUAL, CARTIGLIO_TABELLA_PASSERELLE.OBTEINED_FROM, CARTIGLIO_TABELLA_PASSERELLE.SUBSTITUITE_FOR, CARTIGLIO_TABELLA_PASSERELLE.REPLACED_BY, CARTIGLIO_TABELLA_PASSERELLE.REVISIONE_CORRENTE, CARTIGLIO_TABELLA_PASSERELLE.NUMERO_PAGINA1, CARTIGLIO_TABELLA_PASSERELLE.TITOLO_1, CARTIGLIO_TABELLA_PASSERELLE.TITOLO_2, CARTIGLIO_TABELLA_PASSERELLE.TITOLO_3, CARTIGLIO_TABELLA_PASSERELLE.REPLACES, CARTIGLIO_TABELLA_PASSERELLE.SCALE_DOC, CARTIGLIO_TABELLA_PASSERELLE.FORMAT, CARTIGLIO_TABELLA_PASSERELLE.SHEETS From CARTIGLIO_TABELLA_PASSERELLE Where (((CARTIGLIO_TABELLA_PASSERELLE.REVISIONE) = '" + Replace(Me.C1TrueDBGrid1.Columns("REVISIONE").Value.ToString(), "'", "''") + "'));"
                'apro connessione
                Dim connessione As System.Data.OleDb.OleDbConnection
                ' Uses its own connection rather than BGA_connection, so the grid's adapter and
                ' dataset are untouched until the reload.
                connessione = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)

                connessione.Open()
                ' Finally closes the connection even when ExecuteNonQuery throws. The exception
                ' then reaches the outer Catch, skipping the reload and the success message.
                Try
                    'Creo un nuovo comando
                    Dim command As New System.Data.OleDb.OleDbCommand(TabQSQL, connessione)
                    'Lo passo al database
                    command.ExecuteNonQuery()
                Finally
                    'Chiudo connessione DataBase
                    connessione.Close()
                End Try
                'Aggiorna dati..
                ViewAllToolStripMenuItem_Click(sender, e)
                ' The View All reload just before this cleared all filters and replaced the
                ' dataset, so the copied rows appear ordered by ID.
                MsgBox("Duplicate revision successfully ... ", MsgBoxStyle.Information, "DalroZo Info")
                ' Nothing is pending right after the reload, so Save is disabled.
                SaveDBbutton.Enabled = False
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo Error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try

    End Sub

#Region "Load Project and checkTecha update"

    Private Sub PRJ_Revisione_PASSevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binds the grid, loads its saved layout and preview settings, loads the full table,
        ' places the window at the top-left and applies the visual style. It records the zoom base
        ' values last, so they reflect the saved layout. If an earlier step throws, those base
        ' values stay at zero or empty.
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'Dati griglia && Gestione query sql
            Me.C1TrueDBGrid1.DataSource = Me.BindingSource1

            'Carico il layout
            Me.C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_REV_PAS.Grd-01.xml")

            'FIX Carica layout griglia
            Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The preview window is sized to the screen divided by 1.25. A 1920×1080 screen gives
            ' 1536×864, with the Double results converted to Integer.
            Me.C1TrueDBGrid1.PreviewInfo.Size = New Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            'NEW_table_BILL_OF_MATERIAL
            Dim QRY_STRING As String
            ' Same query as View All, so the form opens on the whole table ordered by ID.
            QRY_STRING = "Select * From CARTIGLIO_TABELLA_PASSERELLE ORDER BY ID"
            Load_DataBASE(QRY_STRING)
            ' Shows the first cell's content and position once data is bound.
            Aggiorna_Dati_Griglia()

            'FIX_Finestra1 (la maschera viene posizionata nell'angolo superiore sinistro)
            Dim Width As Integer = Me.Size.Width
            ' The size is captured before undocking and reapplied afterwards, so the window keeps
            ' the size it had when Dock changes.
            Dim Height As Integer = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New Size(Width, Height)
            ' The location is set after undocking, which puts the window in the top-left corner.
            Me.Location = New Point(0, 0)

            'Dimensioni pagina formato A4 72 pixel 72/2.54 pixel x cm
            Dim PageWidth As Integer = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54

            DimW.Visible = False
            DimH.Visible = False

            'FIX: Imposto il Visual Style in base alle impostazioni di MySetting
            C1TrueDBGrid1.VisualStyle = CInt(My.Settings.BGA_VisualStyle)
#Region "Aggiunge colonna Zoom"

            ' Records the base sizes that BGA_Zoom multiplies. This must run after LoadLayout and
            ' Load_DataBASE, so the widths are those of the restored layout.
            Dim column As C1.Win.C1TrueDBGrid.C1DisplayColumn
            For Each column In C1TrueDBGrid1.Splits(0).DisplayColumns
                ' Widths are stored in split 0's display order, the same order BGA_Zoom indexes.
                BGA_Zoom_colWidths.Add(CType(column.Width, Single))
            Next
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' The base font size is taken from the Normal style, the one BGA_Zoom replaces.
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

#End Region
            '
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

    Private Sub PRJ_Revisione_PASSevo_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Runs the save prompt while the grid and dataset are still intact. Answering No
            ' discards the edits as the form goes away.
            Verifica_Modifiche_DataBASE()

            'Salva e uscita
#Region "Salva Scelte di VisualStyle"

            'Salvataggio scelta di VisualStyle
            Dim I As Integer
            'Controlla se è aperto un Child
            For I = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(I).Name.ToString = "MDIParent1" Then
                    'Condizione vera se non ci sono child aperti, uscita da routine e salvataggio della sola griglia
                End If
            Next I

            If Me.Zoom100.Checked = True Then
                ' Saved only at 100% zoom, so the file always holds base sizes. Saving at another
                ' zoom would make scaled widths the base for the next session, since the Load
                ' handler records whatever the file restores.
                Me.C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_REV_PAS.Grd-01.xml")
            End If

#End Region
            'Uscita 3_ Prelevo i dati dalla griglia e dal database per cambiare i dati della REVISION sulla maschera principale
            'Nelle routine di transizione
            'Nelle routine principali
            If (Me.C1TrueDBGrid1.Splits(0).Rows.Count - 1) <> -1 Then
                ' Rows.Count − 1 ≠ −1 means at least one row is shown. MoveLast makes the last row
                ' in the current sort order current. After the ID-ordered load that is the highest
                ' ID; after a search it is the last matching row.
                Me.BindingSource1.MoveLast()
                ' Publishes that row's REVISIONE in the parent window's status label.
                CType(Me.MdiParent, MDIParent1).ToolStripStatusLabel10.Text = Me.C1TrueDBGrid1.Columns("REVISIONE").Value.ToString
                ' Stores the same text in the REV_tp setting for use outside this form.
                My.Settings.REV_tp = Me.C1TrueDBGrid1.Columns("REVISIONE").Value.ToString
            Else
                ' With no rows, the label shows "**" and REV_tp is cleared.
                MDIParent1.ToolStripStatusLabel10.Text = "**"
                My.Settings.REV_tp = Nothing
            End If

            ' Hides the form as the last step of the close handling.
            Me.Visible = False

        Catch ex As Exception
            ' Errors during close are reported in the same way as elsewhere. Any step after the
            ' failing one is skipped.
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim ErrMsg As String
            ErrMsg = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            'Copio il messaggio di errore negli appunti 
            Clipboard.Clear()
            Clipboard.SetText(ErrMsg)
        End Try
    End Sub

#End Region

End Class
