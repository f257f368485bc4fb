' Lets the user browse and edit rows of the CARTIGLIO_TABELLA_BOBINE table in a C1TrueDBGrid,
' through an OLE DB DataSet bound via BindingSource1. Every query (form load, View all, F3 and F4
' searches) is built as a SELECT string and passed to Load_DataBASE, which replaces the dataset,
' adapter and command builder fields together. Edits stay in the DataSet until Update_DataBASE,
' SaveDBbutton_Click or Verifica_Modifiche_DataBASE send them through the adapter, and each search
' asks about unsaved changes first because reloading discards them. The grid's size at load is the
' fixed base that every zoom factor multiplies. On close, the form offers to save, stores the
' layout only at 100% zoom, and writes the last revision into settings.
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing

Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1TrueDBGrid.Design
Imports System.Drawing.Printing


''' <summary>
''' Form holding one table at a time: the BGA_ fields always describe the query last loaded, and
''' every handler below reads them instead of querying again.
''' </summary>
Public Class PRJ_Revisione_BOBINEevo

    ''' <summary>
    ''' Opened and closed inside Load_DataBASE; a later Update on the adapter opens this closed
    ''' connection itself and closes it again when done.
    ''' </summary>
    Dim BGA_connection As System.Data.OleDb.OleDbConnection
    Dim BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As System.Data.OleDb.OleDbCommandBuilder

    Dim BGA_connection_db2 As System.Data.OleDb.OleDbConnection
    Dim BGA_dataadapter_db2 As System.Data.OleDb.OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As System.Data.OleDb.OleDbCommandBuilder

    Dim QRY_STRING_Order As String = Nothing
    ''' <summary>
    ''' Runs any SELECT on CARTIGLIO_TABELLA_BOBINE and rebinds the grid to the result. The command
    ''' builder derives INSERT, UPDATE and DELETE commands from this SELECT, so the saves made
    ''' elsewhere depend on the query returning the key columns of the single table. The query is
    ''' stored in settings before it runs, so a query that fails is still saved there.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)

        Try
            ' ** Salvataggio ultima query effettuata
            My.Settings.BGA_LastQRY = QRY_STRING
            ' The caller's text goes to the adapter as it is; searches build it with their own
            ' quoting.
            Dim BGA_PRJ_SelectString As String = QRY_STRING
            BGA_connection = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDb.OleDbDataAdapter(BGA_PRJ_SelectString, BGA_connection)
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)
            ' The DataTable is always named CARTIGLIO_TABELLA_BOBINE, whatever the query, because
            ' the binding, GetChanges and Update calls all look it up by that name.
            newAdapter.Fill(newDataset, "CARTIGLIO_TABELLA_BOBINE")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            ' Binding through BindingSource1 lets EndEdit, MoveLast and the navigator buttons work
            ' on the same current row as the grid.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "CARTIGLIO_TABELLA_BOBINE"
            C1TrueDBGrid1.DataSource = BindingSource1
            ' The True argument tells the grid to keep its existing columns, such as the ones from
            ' the layout file, instead of rebuilding them from the new table.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "CARTIGLIO_TABELLA_BOBINE", True)

            ' *** CHIUSURA DB
            BGA_connection.Close()

        Catch ex As Exception
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame built with no arguments describes the method that is running, so the
            ' message names the method whose Catch caught the error.
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            ' The same text goes to the clipboard so the user can paste the error message
            ' elsewhere; the other handlers in this form report errors the same way.
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current cell's value onto RibbonButton1 and shows the position. The grid counts
    ''' rows and columns from 0, so the labels add 1: row 0, column 2 shows "Row 1" and "Col 3".
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Sends pending DataSet changes to the database without asking the user.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            ' ** Salvataggio del database corrente
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit first commits the cell or row still being edited into its DataRow; without
            ' it, the last edit would not appear in GetChanges and would not be saved.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row was added, changed or deleted, so the adapter
            ' is not called at all in that case.
            If Not IsNothing(BGA_dataset.GetChanges) Then
                ' Saved rows are marked Unchanged afterwards, so the next GetChanges check does
                ' not send them again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_BOBINE")
                ' Stores the builder's generated UPDATE command on the adapter itself for the
                ' Update calls that follow.
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Called before any step that replaces the DataSet (searches, View all, closing). It asks only
    ''' when changes exist; on No nothing is written, and those edits are lost once the caller
    ''' reloads.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            ' ** Verifica di presenza modifiche avvenute nel database prima di effettuare nuova query
            Application.DoEvents()
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges) Then
                Dim result As DialogResult
                ' Yes is the default button, so pressing Enter saves.
                result = MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = DialogResult.Yes Then
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_BOBINE")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub


#Region " ** ROUTINES DI ZOOM"

    'ROUTINE DI ZOOM;  VERRA` RICHIAMATA DAI VARI METODI ZOOMxx_Click
    Private BGA_Zoom_rowHeight As Integer
    ''' <summary>
    ''' Record selector width at load, the base for every zoom.
    ''' </summary>
    Private BGA_Zoom_recSelWidth As Integer
    ''' <summary>
    ''' Point size of the Normal style font at load.
    ''' </summary>
    Private BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' One width per display column of split 0, in display order, filled at form load.
    ''' </summary>
    Private BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Scales the grid from the sizes saved at load, not from the current ones, so zooms never
    ''' build on each other: a 20-pixel row at 1.5 becomes 30, and then at 0.5 becomes 10 rather
    ''' than 15. Integer sizes are rounded when the product is stored, e.g. 15 * 0.5 = 7.5 becomes
    ''' 8.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            ' *** RIDIMENSIONA LA RIGA
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            ' *** RIDIMENSIONA IL CONTENUTO DELLA RIGA
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            ' *** RIDIMENSIONA IL FONT
            C1TrueDBGrid1.Styles("Normal").Font = New Font( _
            C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            ' *** LARGHEZZA COLONNA
            Dim ri As Integer = 0
            ' Column ri gets the width saved for position ri, so the column order must be the same
            ' as when the widths were taken.
            While ri < C1TrueDBGrid1.Splits(0).DisplayColumns.Count
                C1TrueDBGrid1.Splits(0).DisplayColumns(ri).Width = CType(BGA_Zoom_colWidths(ri), Single) * pcnt
                ri = ri + 1
            End While

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Each of the nine zoom items clears all the others and checks itself, so exactly one factor
    ''' is shown as active, then rescales by its fraction of 100%.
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
            BGA_Zoom(0.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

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
            BGA_Zoom(0.6)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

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
            BGA_Zoom(0.7)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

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
            BGA_Zoom(0.8)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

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
            BGA_Zoom(0.9)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Zoom100 restores the load-time sizes exactly; its check mark is also what lets the layout be
    ''' saved on close.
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
            BGA_Zoom(1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom120.Click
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
            BGA_Zoom(1.2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom150.Click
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
            BGA_Zoom(1.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Zoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom200.Click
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
            BGA_Zoom(2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region " ** SUB GESTIONE DEL DATABASE (VIEW ALL DATA, FILTRI AUTOMATICI, MESSAGGI DI CONFERMA ... )"

    ''' <summary>
    ''' Reloads the whole table in ID order. Pending edits are offered for saving first, and every
    ''' column's filter text and applied filter are cleared so the grid's own filter bar does not
    ''' hide rows of the new result. Any error here produces no message.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor
            For numcol As Int32 = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                Me.C1TrueDBGrid1.Columns(numcol).FilterText = ""
                Me.C1TrueDBGrid1.Columns(numcol).FilterApplyText = False
            Next
            Dim QRY_STRING As String = "Select * From CARTIGLIO_TABELLA_BOBINE ORDER BY ID"
            Load_DataBASE(QRY_STRING)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim i As Int32
            ' The new state is the opposite of the check mark before the click.
            Dim filterOn As Boolean = Not Me.ColumnFilterToolStripMenuItem.Checked
            For i = 0 To Me.C1TrueDBGrid1.Columns.Count - 1 Step 1
                If filterOn = True Then
                    ' Turns on a drop-down list with multiple choices in the filter cell of each
                    ' column.
                    Me.C1TrueDBGrid1.Columns(i).FilterDropdown = True
                    Me.C1TrueDBGrid1.Columns(i).FilterMultiSelect = True
                Else
                    Me.C1TrueDBGrid1.Columns(i).FilterDropdown = False
                    Me.C1TrueDBGrid1.Columns(i).FilterMultiSelect = False
                End If
            Next i
            ' The item does not toggle itself on click, so its check mark is flipped here: an unchecked
            ' item turns every column's filter dropdown on.
            Me.ColumnFilterToolStripMenuItem.Checked = filterOn
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            ' With no arguments the grid asks the user for the format and file itself.
            Me.C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing raises FormClosed, which runs the save prompt and stores layout and
            ' revision.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            ' Any committed cell edit enables Save, even when the value is the same; Save disables
            ' it again.
            SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Function keys on the grid: F3 searches the current column, F4 searches every column,
    ''' Shift+F1 copies the cell, F1 and Ctrl+F1 paste into it. Alt+F3 and Alt+F4 are left alone.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            ' *** Utilizzo tasti funzione per selezioni automatiche record
            If Not e.Alt And e.KeyCode = Keys.F3 Then
                ' *** SELEZIONA ESATTA
                Verifica_Modifiche_DataBASE()
                ' The current cell's value is the InputBox default, so pressing OK without typing
                ' finds rows equal to it.
                Dim F_COMP As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim COL_NAME As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim COL_NUM As Integer = C1TrueDBGrid1.Col
                Dim strDB_old As String
                strDB_old = _
                InputBox("Enter text to search for in the current field." & vbNewLine & vbNewLine & _
                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbNewLine & vbNewLine & _
                "Digit a single asterisk to reorder the entire table according to the current field." & vbNewLine & vbNewLine, _
                "Pelrerio Info", F_COMP)
                ' The user's * becomes the SQL wildcard %, so "AB*" becomes the pattern 'AB%' and
                ' a single "*" becomes '%', which matches every row and just reorders the table by
                ' this column.
                strDB_old = Replace(strDB_old, "*", "%")
                ' Cancel returns an empty string, and VB treats Nothing and "" as equal, so a
                ' cancelled or empty input ends the search without loading.
                If strDB_old = Nothing Then Exit Sub
                ' Doubling quotes keeps them inside the SQL literal: O'Neil is sent as 'O''Neil'.
                strDB_old = Replace(strDB_old, "'", "''")
                Me.Cursor = Cursors.WaitCursor
                ' For the column REVISIONE and input "A*" this gives: SELECT * FROM
                ' CARTIGLIO_TABELLA_BOBINE WHERE [CARTIGLIO_TABELLA_BOBINE.REVISIONE] Like 'A%'
                ' ORDER BY REVISIONE.
                Dim strDB As String = "SELECT * FROM CARTIGLIO_TABELLA_BOBINE WHERE [CARTIGLIO_TABELLA_BOBINE." & COL_NAME & "] Like '" & strDB_old & "' ORDER BY " & COL_NAME
                Load_DataBASE(strDB)
                Update_DataBASE()
                ' *** AGGIORNAMENTO DISPLAY DATI
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If

            ' Same input handling as F3, but the pattern is tested against every column shown in
            ' the grid and the result is sorted by the current column.
            If Not e.Alt And e.KeyCode = Keys.F4 Then
                ' *** SELEZIONA TUTTE LE COMPONENTI CHE HANNO STESSO OGGETTO (campo *)
                Verifica_Modifiche_DataBASE()
                Dim F_COMP As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim COL_NAME As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim COL_NUM As Integer = C1TrueDBGrid1.Col
                Dim strDB_old As String
                strDB_old = _
                InputBox("Enter text to search for all in the fields of table current ." & vbNewLine & vbNewLine & _
                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbNewLine & vbNewLine & _
                "Digit a single asterisk to reorder the entire table according to the current field." & vbNewLine & vbNewLine, _
                "Pelrerio Info", F_COMP)
                strDB_old = Replace(strDB_old, "*", "%")
                If strDB_old = Nothing Then Exit Sub
                strDB_old = Replace(strDB_old, "'", "''")
                Dim strDB As String = "SELECT * FROM CARTIGLIO_TABELLA_BOBINE "
                strDB += "WHERE "
                ' Starts as Nothing; VB's += treats it as an empty string on the first pass.
                Dim strDB_wh As String = Nothing
                ' One LIKE test per grid column, joined by OR, with no OR after the last one: for
                ' columns ID and REVISIONE and input "A*" the clause is
                ' [CARTIGLIO_TABELLA_BOBINE.ID] LIKE 'A%' OR [CARTIGLIO_TABELLA_BOBINE.REVISIONE]
                ' LIKE 'A%'.
                For numcol As Int32 = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                    If numcol = Me.C1TrueDBGrid1.Columns.Count - 1 Then
                        strDB_wh += "[CARTIGLIO_TABELLA_BOBINE." & C1TrueDBGrid1.Columns(numcol).DataField.ToString & "] LIKE '" & strDB_old & "' "
                    Else
                        strDB_wh += "[CARTIGLIO_TABELLA_BOBINE." & C1TrueDBGrid1.Columns(numcol).DataField.ToString & "] LIKE '" & strDB_old & "' OR "
                    End If
                Next
                strDB += strDB_wh + "ORDER BY " & COL_NAME
                Load_DataBASE(strDB)
                ' *** AGGIORNAMENTO DISPLAY DATI
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If
            ' *** TASTI FUNZIONE PER TRASFERIMENTI DATI IN CLIPBOARD
            If e.Shift And e.KeyCode = Keys.F1 Then
                ' *** COPIA IL DATO DELLA CELLA IN CLIPBOARD
                Clipboard.Clear()
                ' A null or empty cell leaves the clipboard empty, because Clipboard.SetText
                ' rejects an empty string.
                If Convert.ToString(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then
                    Clipboard.SetText(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString)
                End If
            End If
            ' Plain F1 leaves edit mode and writes the clipboard text straight into the current
            ' cell.
            If Not e.Shift And e.KeyCode = Keys.F1 Then
                ' *** PRESA DELL'INFO IN CLIPBOARD E PASTING NELLA CELLA CORRENTE
                ' *** ATTENZIONE ABILITARE IL PASTING IN OPZIONI DELLA GRIGLIA / EXECUTION
                ' *** EVENTI CLICK-UP O CLICK-DOWN 
                C1TrueDBGrid1.EditActive = False
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If
            ' Ctrl+F1 also meets the plain F1 test above, so both blocks run and the cell is left
            ' in edit mode holding the pasted text.
            If Not e.Shift And e.Control And e.KeyCode = Keys.F1 Then
                ' *** PRESA DELL'INFO IN CLIPBOARD E PASTING NELLA CELLA CORRENTE
                C1TrueDBGrid1.EditActive = True
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try

    End Sub

    ''' <summary>
    ''' KeyUp comes after the grid has moved, so the ribbon shows the new current cell.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try

            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or _
                e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or _
                e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or _
                e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                ' *** AGGIORNAMENTO DISPLAY DATI
                Aggiorna_Dati_Griglia()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' A click can change the current cell, so the ribbon display is refreshed.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            ' *** AGGIORNAMENTO DISPLAY DATI
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

#End Region

#Region " ** SUB GESTIONE RIBBON "

    ''' <summary>
    ''' Copies the value shown on the ribbon; with no value the clipboard is only cleared.
    ''' </summary>
    Private Sub RibbonButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Same save as Update_DataBASE, followed by disabling the button until the next edit or
    ''' delete. Other handlers call it to commit their work.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            ' ** Salvataggio del database corrente
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges) Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_BOBINE")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            Me.SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row the grid currently shows after confirmation; No is the default button.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Dim result As DialogResult
            result = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If (result = DialogResult.Yes) Then
                ' VB evaluates the loop bounds once, so this runs Rows.Count times: with 3 visible
                ' rows y takes -1, 0 and 1. Each pass deletes the top row and saves at once, so
                ' every deletion reaches the database before the next one.
                For y = -1 To Me.C1TrueDBGrid1.Splits(0).Rows.Count - 2 Step 1
                    Me.C1TrueDBGrid1.Row() = 0
                    Me.C1TrueDBGrid1.Delete()
                    SaveDBbutton_Click(sender, e)
                Next y
                ' *** AGGIORNAMENTO DISPLAY DATI
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' The navigator deletes the row itself; this only enables Save so the deletion can be
    ''' committed.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Me.SaveDBbutton.Enabled = True
    End Sub

    ''' <summary>
    ''' Prints the grid through the grid's own preview, which uses the preview size set at load.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        With C1TrueDBGrid1.PrintInfo
            .PageHeaderStyle.Font = New Font(.PageHeaderStyle.Font.Name, _
                                             .PageHeaderStyle.Font.Size, _
                                             FontStyle.Bold)
            .PageHeader = "Project - REVISION db Table of reel"
            .RepeatColumnHeaders = True
            ' The grid replaces \p with the page number.
            .PageFooter = "Page: \p"
            .UseGridColors = False
            .PageSettings.Landscape = True
            ' PaperSize takes hundredths of an inch, so this is 11.70 by 16.55 inches, the A3
            ' sheet, turned to landscape above.
            Dim paperSize As New Printing.PaperSize( _
                "A3", 1170, 1655)
            .PageSettings.PaperSize = paperSize
            .PrintPreview()

        End With
    End Sub

    ''' <summary>
    ''' Fills the new row the navigator has just added with defaults: a placeholder description,
    ''' today's date and the project information kept in settings.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_MouseUp(sender As Object, e As MouseEventArgs) Handles BindingNavigatorAddNewItem.MouseUp
        Try
            Application.DoEvents()
            ' ** DEFINIZIONE DATA CORRENTE
            Dim DataCorrente As Date = Date.Now
            ' ** CONVERSIONE DATA CORRENTE IN STRINGA DD/MM/YYYY
            Dim BGA_DateString As String
            ' The short date of the current culture: the grid reads the text back in that culture.
            BGA_DateString = DataCorrente.ToString("d")
            ' ** COSTRUZIONE DEL RECORD DI DATI


            C1TrueDBGrid1.Columns("DESCRIZIONE").Value = "Rev.Description"
            ' DATA receives text, which the grid converts into the column's type.
            C1TrueDBGrid1.Columns("DATA").Value = BGA_DateString
            C1TrueDBGrid1.Columns("CLIENTE_1").Value = My.Settings.Project_Info_CUSTOMER
            C1TrueDBGrid1.Columns("CODICE_CLIENTE").Value = My.Settings.Project_Info_JOB
            C1TrueDBGrid1.Columns("TITOLO_1").Value = My.Settings.Project_Info_DESCRIPTION
            C1TrueDBGrid1.Columns("TECNICO").Value = My.Settings.Project_Info_REVAPPROVED
            C1TrueDBGrid1.Columns("RIFERIMENTO_CHECK").Value = My.Settings.Project_Info_REVCHECKED
            C1TrueDBGrid1.Columns("RIFERIMENTO_DATA").Value = My.Settings.Project_Info_DATE

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every row whose REVISIONE equals the current row's, giving the copies REVISIONE 'XX'
    ''' and today's date, then reloads the full table.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            ' ** DEFINIZIONE DATA CORRENTE
            Dim DataCorrente As Date = Date.Now
            ' ** CONVERSIONE DATA CORRENTE IN STRINGA DD/MM/YYYY
            Dim BGA_DateString As String
            ' Access date literals between # signs are read as month/day/year, so the date is
            ' always written that way, whatever the PC's culture: the fifth day of March is
            ' written 03/05.
            BGA_DateString = DataCorrente.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)

            '' ** COPIA Ultima REVISIONE e AGGIORNMENTO campi nella nuova revisione
            Application.DoEvents()
            Dim result As DialogResult
            result = MessageBox.Show("Do you want duplicate current Revision ?", "DalroZo Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If (result = DialogResult.Yes) Then
                ' Saves pending edits first, so the INSERT ... SELECT copies what the grid shows.
                SaveDBbutton_Click(sender, e)
                Dim strSQL As String = _
                "INSERT INTO CARTIGLIO_TABELLA_BOBINE " & _
                "( " & _
                "REVISIONE, DESCRIZIONE, DATA, " & _
                "TECNICO, RIFERIMENTO_DATA, RIFERIMENTO_DISEGNO, " & _
                "RIFERIMENTO_CHECK, CLIENTE_1, CLIENTE_2, " & _
                "CODICE_CLIENTE, CODICE_DISEGNO, " & _
                "CODICE_EQUAL, OBTEINED_FROM, SUBSTITUITE_FOR, REPLACED_BY, REVISIONE_CORRENTE, " & _
                "NUMERO_PAGINA1, TITOLO_1, TITOLO_2, TITOLO_3, " & _
                "REPLACES, SCALE_DOC, FORMAT, SHEETS " & _
                ") " & _
                "Select " & _
                "'XX' As Espr1, " & _
                "CARTIGLIO_TABELLA_BOBINE.DESCRIZIONE, " & _
                "#" & BGA_DateString & "# As Espr2 , " & _
                "CARTIGLIO_TABELLA_BOBINE.TECNICO, " & _
                "CARTIGLIO_TABELLA_BOBINE.RIFERIMENTO_DATA, " & _
                "CARTIGLIO_TABELLA_BOBINE.RIFERIMENTO_DISEGNO, " & _
                "CARTIGLIO_TABELLA_BOBINE.RIFERIMENTO_CHECK, " & _
                "CARTIGLIO_TABELLA_BOBINE.CLIENTE_1, " & _
                "CARTIGLIO_TABELLA_BOBINE.CLIENTE_2, " & _
                "CARTIGLIO_TABELLA_BOBINE.CODICE_CLIENTE, " & _
                "CARTIGLIO_TABELLA_BOBINE.CODICE_DISEGNO, " & _
                "CARTIGLIO_TABELLA_BOBINE.CODICE_EQUAL, " & _
                "CARTIGLIO_TABELLA_BOBINE.OBTEINED_FROM, " & _
                "CARTIGLIO_TABELLA_BOBINE.SUBSTITUITE_FOR, " & _
                "CARTIGLIO_TABELLA_BOBINE.REPLACED_BY, " & _
                "CARTIGLIO_TABELLA_BOBINE.REVISIONE_CORRENTE, " & _
                "CARTIGLIO_TABELLA_BOBINE.NUMERO_PAGINA1, " & _
                "CARTIGLIO_TABELLA_BOBINE.TITOLO_1, " & _
                "CARTIGLIO_TABELLA_BOBINE.TITOLO_2, " & _
                "CARTIGLIO_TABELLA_BOBINE.TITOLO_3, " & _
                "CARTIGLIO_TABELLA_BOBINE.REPLACES, " & _
                "CARTIGLIO_TABELLA_BOBINE.SCALE_DOC, " & _
                "CARTIGLIO_TABELLA_BOBINE.FORMAT, " & _
                "CARTIGLIO_TABELLA_BOBINE.SHEETS " & _
                "From CARTIGLIO_TABELLA_BOBINE " & _
                "Where (((CARTIGLIO_TABELLA_BOBINE.REVISIONE) = ?));"

                Dim BGA_connection_ADD As New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                BGA_connection_ADD.Open()
                Dim adocmd As New OleDb.OleDbCommand
                adocmd.CommandText = strSQL
                adocmd.Connection = BGA_connection_ADD
                ' OLE DB matches ? parameters by position, not by name; this single value fills
                ' the ? in the WHERE clause.
                adocmd.Parameters.AddWithValue("@REVISIONE", C1TrueDBGrid1.Columns("REVISIONE").Value.ToString)
                ' Finally closes the connection even when the insert fails; the error then reaches
                ' the outer Catch.
                Try
                    adocmd.ExecuteNonQuery()
                Finally
                    BGA_connection_ADD.Close()
                End Try

                ' ** AGGIORNAMENTO GRIGLIA (VIEW ALL)
                ViewAllToolStripMenuItem_Click(sender, e)

                MsgBox("Duplicate revision successfully ... ", MsgBoxStyle.Information, "DalroZo Info")
                Me.SaveDBbutton.Enabled = False
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: the layout file is applied before loading, so the grid keeps those
    ''' columns, and the zoom base sizes are read only after both, so they are the sizes the user
    ''' sees at 100%.
    ''' </summary>
    Private Sub PRJ_Revisione_BOBINEevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' *** LINK DELLA GRIGLIA AL DATABASE
            Me.C1TrueDBGrid1.DataSource = BindingSource1
            ' *** DIMENSIONE E ALLINEAMENTO DELLA SCHERMATA
            Me.C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_REV_BOB.Grd-01.xml")
            ' ** LOAD OF PRINT PREVIEW INFORMATION
            Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The preview window is 80% of the screen in each direction: 1920 x 1080 gives 1536 x
            ' 864.
            Me.C1TrueDBGrid1.PreviewInfo.Size = New Size( _
                        My.Computer.Screen.Bounds.Width / 1.25, _
                        My.Computer.Screen.Bounds.Height / 1.25)
            ' *** CARICAMENTO DEL DATABASE
            Dim QRY_STRING As String = "Select * From CARTIGLIO_TABELLA_BOBINE ORDER BY ID"
            Load_DataBASE(QRY_STRING)
            ' *** AGGIORNAMENTO DISPLAY DATI
            Aggiorna_Dati_Griglia()
            'Visualizzazione set di default 
            Dim w As Int32 = Me.Size.Width
            Dim h As Int32 = Me.Size.Height
            ' The size is read before undocking and set again after, so the form keeps its size
            ' and moves to the top-left corner.
            Me.Dock = DockStyle.None
            Me.Size = New Size(w, h)
            Me.Location = New Point(0, 0)
            '*** VISUALIZZAZIONE CM
            Dim WCM As Int32 = (SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54)
            ' The two size labels stay hidden on this form.
            Me.DimW.Visible = False
            Me.DimH.Visible = False
            ' *** STILE DELLE GRIGLIE
            Me.C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            ' ** ROUTINE DI ZOOM PER DIMENSIONARE LE TABELLE
            For Each col As C1.Win.C1TrueDBGrid.C1DisplayColumn In Me.C1TrueDBGrid1.Splits(0).DisplayColumns
                ' Added in display order, the same order BGA_Zoom uses to read them back.
                BGA_Zoom_colWidths.Add(CType(col.Width, Single))
            Next
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the form has closed: offers to save, stores the layout and the last revision,
    ''' then hides the form.
    ''' </summary>
    Private Sub PRJ_Revisione_BOBINEevo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            Verifica_Modifiche_DataBASE()
            ' *** Verifica presenza del form parent
            Dim i As Int32
            For i = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(i).Name.ToString = "MDIParent1" Then
                End If
            Next i
            ' *** MEMORIZZAZIONE DELLE DIMENSIONI DELLA FORM
            If Me.Zoom100.Checked = True Then
                Me.C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_REV_BOB.Grd-01.xml")
            End If
            ' The last reel revision is kept in REV_rm (read by Work Progress for its export names); no rows clear it.
            If Me.C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then
                ' MoveLast goes to the last row in the current query's order, so REV_rm gets the
                ' REVISIONE of whatever row the last search or sort placed at the bottom.
                Me.BindingSource1.MoveLast()
                My.Settings.REV_rm = Me.C1TrueDBGrid1.Columns("REVISIONE").Value.ToString
            Else
                My.Settings.REV_rm = Nothing
            End If
            Me.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As StackFrame = New StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String
            msg = ex.Message & vbNewLine & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

#End Region


End Class
