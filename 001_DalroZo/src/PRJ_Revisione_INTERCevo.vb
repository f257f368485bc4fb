''' <summary>
''' Windows form for viewing, searching, editing, printing and exporting rows of the
''' CARTIGLIO_TABELLA_INTERCONNESSIONI table over OLE DB, shown in a C1TrueDBGrid through
''' BindingSource1. The grid is loaded only through Load_DataBASE: the Load event, the view-all
''' command and the F3/F4 searches each build a SELECT and hand it over. Load_DataBASE replaces the
''' shared dataset, adapter and command builder, and the save paths (Update_DataBASE,
''' Verifica_Modifiche_DataBASE, SaveDBbutton_Click) later write back through them. Before a menu or
''' search reload, pending edits are offered for saving, because the reload discards the old
''' dataset. The zoom handlers rescale the grid from base sizes captured once at load, and closing
''' saves the layout and publishes the last row's revision.
''' </summary>
Public Class PRJ_Revisione_INTERCevo
    '
    'Variabili
    Dim BGA_connection As OleDb.OleDbConnection
    ''' <summary>
    ''' Adapter, dataset and builder of the current load. Load_DataBASE replaces all three together
    ''' and every save path writes back through them, so they always come from the same query.
    ''' </summary>
    Dim BGA_dataadapter As OleDb.OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As OleDb.OleDbCommandBuilder
    Dim BGA_connection_db2 As OleDb.OleDbConnection
    Dim BGA_dataadapter_db2 As OleDb.OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDb.OleDbCommandBuilder
    Dim QRY_STRING_Order As String = Nothing
    ''' <summary>
    ''' Base row height, record-selector width, font size and per-column widths, read once in the
    ''' Load event. BGA_Zoom multiplies these bases, not the current sizes, so successive zoom
    ''' levels never compound: 150% then 50% gives half the base, not three quarters.
    ''' </summary>
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    Dim BGA_Zoom_colWidths As New ArrayList
    '
    '
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        ' Runs the given SELECT into a fresh dataset and rebinds BindingSource1 and the grid to
        ' it. The command builder derives the insert, update and delete commands used by the save
        ' paths from this query, so callers select from the same table. The query text goes to
        ' My.Settings.BGA_LastQRY first, so it is recorded even when the load then fails. On
        ' failure the message, with form and method name, is shown and copied to the clipboard.
        Try
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim strSQL As String = QRY_STRING
            BGA_connection = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDb.OleDbDataAdapter(strSQL, BGA_connection)
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)
            ' The DataTable is always named CARTIGLIO_TABELLA_INTERCONNESSIONI whatever the query,
            ' and every save path and the binding below refer to that same name.
            newAdapter.Fill(newDataset, "CARTIGLIO_TABELLA_INTERCONNESSIONI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            ' DataMember selects the filled table inside the dataset. SetDataBinding binds the
            ' grid to the same member, and its third argument asks the grid to hold its current
            ' columns, so the layout loaded from the XML file in the Load event survives each
            ' reload.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "CARTIGLIO_TABELLA_INTERCONNESSIONI"
            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "CARTIGLIO_TABELLA_INTERCONNESSIONI", True)
            BGA_connection.Close()
        Catch ex As Exception
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame built with no arguments describes the frame of the method that creates
            ' it, so mb.Name is this method's own name in the message; most handlers below repeat
            ' this pattern.
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes the status ribbon from the grid's current cell: the cell's text on RibbonButton1
    ''' and 1-based positions on the two labels. For example, grid Row 0 and Col 2 read as "Row 1"
    ''' and "Col 3". It is called after loads, searches, mouse clicks and navigation keys.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            RibbonButton1.Text = Me.C1TrueDBGrid1(Me.C1TrueDBGrid1.Row, Me.C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " & (C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & (C1TrueDBGrid1.Col + 1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Writes pending edits back without asking. EndEdit first commits the edit still open in
    ''' BindingSource1; without it the last changed cell would be missing from GetChanges.
    ''' GetChanges returns Nothing when nothing changed, so an unchanged dataset causes no database
    ''' call. With AcceptChangesDuringUpdate the written rows become unchanged afterwards, so a
    ''' second call finds nothing to send.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            ' DoEvents lets queued window messages run before the wait cursor is shown and the
            ' save begins.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_INTERCONNESSIONI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same write-back as Update_DataBASE, but only after the user answers Yes, which is the
    ''' default button. Callers run it just before replacing or closing the data. Answering No
    ''' leaves the edits in the old dataset, which the following Load_DataBASE throws away.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()
            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_INTERCONNESSIONI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    'Modifica Dimensioni Griglia
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        ' Scales the grid to pcnt times the base sizes captured in the Load event. With a base row
        ' height of 20 and a font size of 9, pcnt 1.5 gives 30 and 13.5. Column widths are matched
        ' to the stored list by position, so the display columns are expected to be the same ones,
        ' in the same order, as at load. An index past the stored list raises and ends in the
        ' error box.
        Try
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            'change the base style to adjust all styles at once (except BC)
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            'adjust column widths
            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CType(BGA_Zoom_colWidths(i), Single) * pcnt
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Each zoom item unchecks the other eight and checks itself, so the menu acts as a single
    ''' choice; the eight handlers below repeat this with their own factor. Errors here show only
    ''' the bare message, without form or method name.
    ''' </summary>
    Private Sub Zoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        Try
            Me.Zoom50.Checked = True
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            ' A factor of 0.5 halves every base size; a stored column width of 120 becomes 60.
            BGA_Zoom((0.5))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom60.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = True
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            BGA_Zoom((0.6))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom70.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = True
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            BGA_Zoom((0.7))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom80.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = True
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            BGA_Zoom((0.8))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom90.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = True
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            BGA_Zoom((0.9))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = True
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            ' A factor of 1.0 restores the base sizes exactly, and it is the only level at which
            ' FormClosed saves the layout.
            BGA_Zoom((1.0))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom120.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = True
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = False
            BGA_Zoom((1.2))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom150.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = True
            Me.Zoom200.Checked = False
            BGA_Zoom((1.5))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    Private Sub Zoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom200.Click
        Try
            Me.Zoom50.Checked = False
            Me.Zoom60.Checked = False
            Me.Zoom70.Checked = False
            Me.Zoom80.Checked = False
            Me.Zoom90.Checked = False
            Me.Zoom100.Checked = False
            Me.Zoom120.Checked = False
            Me.Zoom150.Checked = False
            Me.Zoom200.Checked = True
            ' A factor of 2.0 doubles every base size; a base font size of 9 becomes 18.
            BGA_Zoom((2.0))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub
    '
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        ' Pending edits are offered for saving first. Filter-bar texts are cleared before the reload
        ' so the grid shows every row, ordered by ID.
        Try
            Application.DoEvents()
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor
            Dim X As Integer
            For X = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                Me.C1TrueDBGrid1.Columns.Item(X).FilterText = ""
                Me.C1TrueDBGrid1.Columns.Item(X).FilterApplyText = False
            Next
            ' This is the same ID ordering as the initial load in the Load event.
            Dim strSQL As String = "Select * From CARTIGLIO_TABELLA_INTERCONNESSIONI ORDER BY ID"
            Load_DataBASE(strSQL)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ColumnFilterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click

        Try
            Dim X As Integer
            ' The new state is read once before the loop, because Checked is reassigned inside it.
            ' Reading Checked per column would flip the choice again after the first column. With
            ' no columns the loop body never runs and the menu check stays as it was.
            Dim filterOn As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            For X = 0 To Me.C1TrueDBGrid1.Columns.Count - 1 Step 1
                If filterOn Then
                    Me.C1TrueDBGrid1.Columns.Item(X).FilterDropdown = True
                    Me.C1TrueDBGrid1.Columns.Item(X).FilterMultiSelect = True
                    ColumnFilterToolStripMenuItem.Checked = True
                Else
                    Me.C1TrueDBGrid1.Columns.Item(X).FilterDropdown = False
                    Me.C1TrueDBGrid1.Columns.Item(X).FilterMultiSelect = False
                    ColumnFilterToolStripMenuItem.Checked = False
                End If
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            ' ExportTo with no arguments leaves the export format and target to the grid; the
            ' dataset is not touched.
            Me.C1TrueDBGrid1.ExportTo()
            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing raises FormClosed, which offers to save edits, stores the layout and
            ' publishes the revision.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        ' Any committed cell edit enables the save button; SaveDBbutton_Click disables it again
        ' after writing.
        Try
            SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        ' Keyboard commands of the grid: F3 searches the current column, F4 searches every column,
        ' Shift+F1 copies the current cell and F1 pastes into it. The checks are independent Ifs,
        ' so one key event can match more than one block. F3 and F4 exclude only Alt, so Ctrl or
        ' Shift with them still searches.
        Try
            'CERCA CAMPO ATTUALE per tutta la tabella (solo nel CAMPO CORRENTE è possibile l'utilizzo del carattere asterisco per sostituire tutti i caratteri)
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                ' Edits are offered for saving before the search, because Load_DataBASE replaces
                ' the dataset that holds them.
                Verifica_Modifiche_DataBASE()
                Dim str_tosearch, str_current_field, str_current_name As String
                str_current_field = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value.ToString
                str_current_name = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).DataField.ToString
                Dim colIndex As Integer = Me.C1TrueDBGrid1.Col
                ' The box is prefilled with the current cell value. Cancel returns an empty
                ' string, which the check below treats as no search.
                str_tosearch = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf & _
                                                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf & _
                                                "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", str_current_field)
                ' Asterisks become %, the SQL LIKE wildcard: AB* searches LIKE 'AB%'. A lone *
                ' becomes '%', which matches every non-null value and so only reorders the table
                ' by the current column.
                str_tosearch = Replace(str_tosearch, "*", "%")
                ' In VB a string compared with Nothing is equal when it is empty, so both an empty
                ' entry and Cancel end here without reloading.
                If str_tosearch = Nothing Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' Single quotes are doubled so they stay inside the SQL literal; the column name
                ' is the grid column's DataField. Example: column CLIENTE_1 and text O'B* give
                ' WHERE [CARTIGLIO_TABELLA_INTERCONNESSIONI.CLIENTE_1] Like 'O''B%' ORDER BY
                ' CLIENTE_1.
                Dim strSQL As String = "SELECT * FROM CARTIGLIO_TABELLA_INTERCONNESSIONI WHERE [CARTIGLIO_TABELLA_INTERCONNESSIONI." & str_current_name & "] Like '" & Replace(str_tosearch, "'", "''") & "' ORDER BY " & str_current_name
                Load_DataBASE(strSQL)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If
            'CERCA IN TUTTA LA TABELLA (per tutti gli attributi) (Utilizzabile il carattere asterisco per sostituire tutti i caratteri)
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                Verifica_Modifiche_DataBASE()
                Dim str_tosearch, str_current_field, str_current_name As String
                str_current_field = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value.ToString
                str_current_name = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).DataField.ToString
                Dim colIndex As Integer = Me.C1TrueDBGrid1.Col
                str_tosearch = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf & _
                                                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf & _
                                                "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", str_current_field)
                str_tosearch = Replace(str_tosearch, "*", "%")
                If str_tosearch = Nothing Then Exit Sub
                ' Builds one LIKE test per grid column joined by OR, so a row matches when any
                ' column matches; only the last column gets no trailing OR. With columns REVISIONE
                ' and DATA and text AB*, the condition reads [..REVISIONE] LIKE 'AB%' OR [..DATA]
                ' LIKE 'AB%', then ORDER BY the current column.
                Dim strSQL As String = "SELECT * FROM CARTIGLIO_TABELLA_INTERCONNESSIONI "
                strSQL += "WHERE "
                ' The variable starts as Nothing, which VB string concatenation treats as an empty
                ' string, so the first += needs no special case.
                Dim str_SQL_col As String = Nothing
                For i = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                    If i = Me.C1TrueDBGrid1.Columns.Count - 1 Then
                        str_SQL_col += "[CARTIGLIO_TABELLA_INTERCONNESSIONI." & Me.C1TrueDBGrid1.Columns.Item(i).DataField.ToString & "]" & " LIKE '" & Replace(str_tosearch, "'", "''") & "' "
                    Else
                        str_SQL_col += "[CARTIGLIO_TABELLA_INTERCONNESSIONI." & Me.C1TrueDBGrid1.Columns.Item(i).DataField.ToString & "]" & " LIKE '" & Replace(str_tosearch, "'", "''") & "' OR "
                    End If
                Next
                strSQL = strSQL & str_SQL_col + "ORDER BY " & str_current_name
                Load_DataBASE(strSQL)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If
            'COPIA CLIPBOARD
            If e.Shift And e.KeyCode = Keys.F1 Then
                ' Shift+F1 clears the clipboard first, so the previous contents never survive a
                ' copy.
                Clipboard.Clear()
                ' A null or empty cell leaves the clipboard empty, because it was cleared just above.
                If Convert.ToString(Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value) <> "" Then Clipboard.SetText(Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value.ToString)
            End If
            'INCOLLA CLIPBOARD
            If e.Shift = False And e.KeyCode = Keys.F1 Then
                ' F1 without Shift writes the clipboard text into the current column with in-cell
                ' editing turned off. Ctrl+F1 also passes this test, so the next block writes the
                ' same value a second time with editing on. The value reaches the database only
                ' through a later save.
                Me.C1TrueDBGrid1.EditActive = False
                Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If

            If Not e.Shift And e.Control And e.KeyCode = Keys.F1 Then
                Me.C1TrueDBGrid1.EditActive = True
                Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Only navigation keys refresh the ribbon, and only on key release, by which time the
            ' grid has moved to the new cell.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    '
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            ' A mouse click can change the current cell, so the status ribbon is refreshed after
            ' each one.
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click
        ' Copies the cell text shown on the button. Clipboard.SetText rejects an empty string,
        ' hence the check; an empty button leaves the clipboard cleared.
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub
    ''' <summary>
    ''' Same write-back as Update_DataBASE, after which the button disables itself until a cell edit
    ''' or navigator delete enables it again. The delete-filtered and duplicate-revision commands
    ''' also call it directly, passing their own sender and arguments.
    ''' </summary>
    Private Sub SaveDBbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_INTERCONNESSIONI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every row the grid currently shows, which after a filter or search is only the
    ''' matching rows. No is the default answer, and the wait cursor is reset at the end for either
    ''' answer.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Dim answ As System.Windows.Forms.DialogResult = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If answ = DialogResult.Yes Then
                Dim i As Integer = 0
                ' Rows are visited from last to first, so deleting one never shifts the indexes
                ' still to be visited: with 3 rows it deletes 2, then 1, then 0. Each deletion is
                ' saved at once through SaveDBbutton_Click, so an error partway leaves the earlier
                ' deletions already written.
                For i = Me.C1TrueDBGrid1.Splits(0).Rows.Count - 1 To 0 Step -1
                    Me.C1TrueDBGrid1.Row = i
                    ' Delete removes the row at the grid's current position, which the line above
                    ' has just moved to row i.
                    Me.C1TrueDBGrid1.Delete()
                    SaveDBbutton_Click(sender, e)
                Next
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' A navigator delete only marks the data as changed; it is written to the database by a
        ' later save.
        SaveDBbutton.Enabled = True
    End Sub
    '
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Print preview of the grid on A3 landscape. PaperSize takes hundredths of an inch, so
        ' 1170 by 1655 is 11.70 by 16.55 inches. Column headers repeat on each page, and the
        ' footer text uses the grid's page-number placeholder.
        With Me.C1TrueDBGrid1.PrintInfo
            ' The bold header font keeps the current name and size of the page header style and
            ' changes only the weight.
            Dim Font As New Font(.PageHeaderStyle.Font.Name, .PageHeaderStyle.Font.Size, FontStyle.Bold)
            .PageHeaderStyle.Font = Font
            .PageHeader = "Project - REVISION db Interconnection list "
            .RepeatColumnHeaders = True
            .PageFooter = "Page: \p"
            .UseGridColors = False
            .PageSettings.Landscape = True
            .PageSettings.PaperSize = New Printing.PaperSize("A3", 1170, 1655)
            .PrintPreview()
        End With
    End Sub
    '
    Private Sub BindingNavigatorAddNewItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BindingNavigatorAddNewItem.MouseUp
        ' On release of the navigator's add-new button, the new current row is filled with
        ' defaults: a fixed description, today's short date and project values taken from
        ' My.Settings.
        Try
            Application.DoEvents()
            Dim Oggi_adesso As DateTime
            Oggi_adesso = DateTime.Now
            ' The short date of the current culture: the grid reads the text back in that culture.
            Dim Str1 As String = Oggi_adesso.ToString("d")
            ' Columns are set in this order, so an error on one leaves the following ones unset.
            ' The row reaches the database only through a later save.
            Me.C1TrueDBGrid1.Columns.Item("DESCRIZIONE").Value = ("Rev.Description")
            Me.C1TrueDBGrid1.Columns.Item("DATA").Value = (Str1)
            Me.C1TrueDBGrid1.Columns.Item("CLIENTE_1").Value = (My.Settings.Project_Info_CUSTOMER)
            Me.C1TrueDBGrid1.Columns.Item("CODICE_CLIENTE").Value = (My.Settings.Project_Info_JOB)
            Me.C1TrueDBGrid1.Columns.Item("TITOLO_1").Value = (My.Settings.Project_Info_DESCRIPTION)
            Me.C1TrueDBGrid1.Columns.Item("TECNICO").Value = (My.Settings.Project_Info_REVAPPROVED)
            Me.C1TrueDBGrid1.Columns.Item("RIFERIMENTO_CHECK").Value = (My.Settings.Project_Info_REVCHECKED)
            Me.C1TrueDBGrid1.Columns.Item("RIFERIMENTO_DATA").Value = (My.Settings.Project_Info_DATE)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    Private Sub C1TrueDBGrid1_Click(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.Click
    End Sub
    '
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Dim Str2 As String
            Dim Oggi_adesso As DateTime
            Oggi_adesso = DateTime.Now
            ' The date is formatted month-first with the invariant culture, because the #...# date
            ' literal in the insert below is read month-first. The invariant culture also keeps
            ' the slash separators whatever the Windows locale.
            Str2 = Oggi_adesso.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
            '
            Application.DoEvents()
            Dim answ As System.Windows.Forms.DialogResult = MessageBox.Show("Do you want duplicate current Revision ?", "DalroZo Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If answ = DialogResult.Yes Then
                ' Pending grid edits are saved first, so the insert copies the rows as they appear
                ' on screen.
                SaveDBbutton_Click(sender, e)
                Dim query As String
                ' Copies every row whose REVISIONE equals the current row's. Each copy gets
                ' REVISIONE 'XX' and DATA today, and the other listed columns are copied
                ' unchanged; ID is not in the column list and so is not copied.
                query = "INSERT INTO CARTIGLIO_TABELLA_INTERCONNESSIONI ( REVISIONE, DESCRIZIONE, DATA, TECNICO, RIFERIMENTO_DATA, RIFERIMENTO_DISEGNO, RIFERIMENTO_CHECK, CLIENTE_1, CLIENTE_2, CODICE_CLIENTE, CODICE_DISEGNO, CODICE_EQUAL, OBTEINED_FROM, SUBSTITUITE_FOR, REPLACED_BY, REVISIONE_CORRENTE, NUMERO_PAGINA1, TITOLO_1, TITOLO_2, TITOLO_3, REPLACES, SCALE_DOC, FORMAT, SHEETS ) Select 'XX' As Espr1, CARTIGLIO_TABELLA_INTERCONNESSIONI.DESCRIZIONE, #" & Str2 & "# As Espr2 , CARTIGLIO_TABELLA_INTERCONNESSIONI.TECNICO, CARTIGLIO_TABELLA_INTERCONNESSIONI.RIFERIMENTO_DATA, CARTIGLIO_TABELLA_INTERCONNESSIONI.RIFERIMENTO_DISEGNO, CARTIGLIO_TABELLA_INTERCONNESSIONI.RIFERIMENTO_CHECK, CARTIGLIO_TABELLA_INTERCONNESSIONI.CLIENTE_1, CARTIGLIO_TABELLA_INTERCONNESSIONI.CLIENTE_2, CARTIGLIO_TABELLA_INTERCONNESSIONI.CODICE_CLIENTE, CARTIGLIO_TABELLA_INTERCONNESSIONI.CODICE_DISEGNO, CARTIGLIO_TABELLA_INTERCONNESSIONI.CODICE_EQUAL, CARTIGLIO_TABELLA_INTERCONNESSIONI.OBTEINED_FROM, CARTIGLIO_TABELLA_INTERCONNESSIONI.SUBSTITUITE_FOR, CARTIGLIO_TABELLA_INTERCONNESSIONI.REPLACED_BY, CARTIGLIO_TABELLA_INTERCONNESSIONI.REVISIONE_CORRENTE, CARTIGLIO_TABELLA_INTERCONNESSIONI.NUMERO_PAGINA1, CARTIGLIO_TABELLA_INTERCONNESSIONI.TITOLO_1, CARTIGLIO_TABELLA_INTERCONNESSIONI.TITOLO_2, CARTIGLIO_TABELLA_INTERCONNESSIONI.TITOLO_3, CARTIGLIO_TABELLA_INTERCONNESSIONI.REPLACES, CARTIGLIO_TABELLA_INTERCONNESSIONI.SCALE_DOC, CARTIGLIO_TABELLA_INTERCONNESSIONI.FORMAT, CARTIGLIO_TABELLA_INTERCONNESSIONI.SHEETS From CARTIGLIO_TABELLA_INTERCONNESSIONI Where (((CARTIGLIO_TABELLA_INTERCONNESSIONI.REVISIONE) = ?));"
                Dim myconnect As New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                myconnect.Open()
                Try
                    Dim comm As New OleDb.OleDbCommand(query, myconnect)
                    ' OLE DB binds parameters by position, so the @REVISIONE name is only a label
                    ' for the single ? placeholder. Its value is the current row's REVISIONE as
                    ' text.
                    comm.Parameters.AddWithValue("@REVISIONE", (Me.C1TrueDBGrid1.Columns.Item("REVISIONE").Value).ToString)
                    comm.ExecuteNonQuery()
                Finally
                    myconnect.Close()
                End Try
                ' Reloading through the view-all command clears the column filters and shows the
                ' new copies with the rest of the table.
                ViewAllToolStripMenuItem_Click(sender, e)
                MsgBox("Duplicate revision successfully ... ", MsgBoxStyle.Information, "DalroZo Info")
                SaveDBbutton.Enabled = False
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    Private Sub PRJ_Revisione_INTERCevo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load order matters. The grid is bound and its saved layout read from the XML file in the
        ' application directory before the data is loaded, so reloads keep that layout. The zoom
        ' base sizes are captured last, after layout, data and visual style are in place.
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath + "\Cevo.PRJ_REV_INT.Grd-01.xml")
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The preview window is the screen size divided by 1.25; a 1920 by 1080 screen gives
            ' 1536 by 864.
            C1TrueDBGrid1.PreviewInfo.Size = New Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)
            Dim strSQL As String = "Select * From CARTIGLIO_TABELLA_INTERCONNESSIONI ORDER BY ID"
            Load_DataBASE(strSQL)
            Aggiorna_Dati_Griglia()
            ' The size is read before Dock is set to None and reapplied afterwards, and the form
            ' is placed at the top-left corner.
            Dim ActWidth As Integer = Me.Size.Width
            Dim ActHeight As Integer = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New Size(ActWidth, ActHeight)
            Me.Location = New Point(0, 0)
            Dim ActWDT As Integer = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width
            Dim tot_W_cm As Integer = (ActWDT * 15 / 567) / 2.54
            DimW.Visible = False
            DimH.Visible = False
            '
            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            'memorizzo le impostazioni iniziali per riutilizzarle nello zoom
            Dim colDispCol As C1.Win.C1TrueDBGrid.C1DisplayColumn
            ' Widths are stored per display column, in display order; BGA_Zoom reads this list
            ' back by the same positions.
            For Each colDispCol In Me.C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(colDispCol.Width))
            Next
            ' Row height, selector width and Normal font size read here become the 1.0 base that
            ' every zoom level multiplies.
            BGA_Zoom_rowHeight = Me.C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = Me.C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = Me.C1TrueDBGrid1.Styles("Normal").Font.Size
            '
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
    '
    Private Sub PRJ_Revisione_INTERCevo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Edits are offered for saving first, before the layout and the last row's revision
            ' are read.
            Verifica_Modifiche_DataBASE()
            Dim I As Integer
            For I = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
                If System.Windows.Forms.Application.OpenForms.Item(I).Name.ToString = "MDIParent1" Then
                End If
            Next
            ' The layout is saved only at the 100% level, so widths scaled by a zoom are never
            ' stored and then read as base sizes on the next load.
            If Zoom100.Checked = True Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath + "\Cevo.PRJ_REV_INT.Grd-01.xml")
            End If
            '
            '
            If C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then
                ' A count minus one different from -1 means at least one row. MoveLast makes the
                ' last row of BindingSource1 current, so the grid column reads its REVISIONE. That
                ' value goes to the parent's status label and My.Settings.REV_ti; with no rows the
                ' label shows ** and the setting is cleared.
                Me.BindingSource1.MoveLast()
                CType(Me.MdiParent, MDIParent1).ToolStripStatusLabel8.Text = (Me.C1TrueDBGrid1.Columns.Item("REVISIONE").Value).ToString
                My.Settings.REV_ti = (Me.C1TrueDBGrid1.Columns.Item("REVISIONE").Value).ToString
            Else
                MDIParent1.ToolStripStatusLabel8.Text = "**"
                My.Settings.REV_ti = Nothing
            End If
            '
            Me.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim mb As Reflection.MethodBase = st.GetMethod()
            Dim strErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            MsgBox(strErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(strErrore)
            Exit Sub
        End Try
    End Sub
    '
End Class
