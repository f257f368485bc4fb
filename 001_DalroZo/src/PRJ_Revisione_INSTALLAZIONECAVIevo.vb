' Browses, searches, edits, duplicates and deletes rows of the
' CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI table through an OLE DB connection, shown in a bound grid.
' Each load goes through Load_DataBASE, which replaces the form-level DataSet, adapter and command
' builder. Saves push the DataSet's pending changes back through that same adapter, so a save
' targets whatever query was loaded last. A status strip mirrors the current cell. Zoom scales the
' grid from baseline sizes captured once when the form loads. Errors are shown in a message box
' and copied to the clipboard with the form and method name.
Imports System.Globalization
Imports System.Data.OleDb

Public Class PRJ_Revisione_INSTALLAZIONECAVIevo

    'DB to update
    Dim BGA_connection As OleDbConnection
    Dim BGA_dataadapter As OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As OleDbCommandBuilder

    'DB to update db2
    Dim BGA_connection_db2 As OleDbConnection
    Dim BGA_dataadapter_db2 As OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDbCommandBuilder

    'DB current QUERY
    Dim QRY_STRING_Order As String = Nothing

    ''' <summary>
    ''' Rebuilds the connection, DataSet, adapter and command builder on every call. Any unsaved
    ''' edits in the previous DataSet are dropped, so callers that reload after user edits first run
    ''' Verifica_Modifiche_DataBASE (F3, F4 and View All) or SaveDBbutton_Click (duplicate).
    ''' </summary>
    Public Sub Load_DataBASE(QRY_STRING As String)
        Try
            ' The query is stored in the application settings before anything can fail, so the
            ' setting holds the last query attempted even when the load then fails.
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim STRINGA_SQL_GRD = QRY_STRING

            ' The connection is opened explicitly, so Fill reuses it and leaves it open; it is
            ' closed once binding is done.
            BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()

            Dim newDataset As New DataSet
            Dim newAdapter As New OleDbDataAdapter(STRINGA_SQL_GRD, BGA_connection)
            ' The builder derives INSERT, UPDATE and DELETE commands from the SELECT text. Queries
            ' passed in must read from this single table and return its key column, or later saves
            ' cannot build their commands.
            Dim newBuilder As New OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder

            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI"

            C1TrueDBGrid1.DataSource = BindingSource1
            ' The final True asks the grid to keep the columns already defined by the loaded
            ' layout rather than rebuilding them from the table.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI", True)

            BGA_connection.Close()

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            ' The message ends with "(form name - method name)". StackFrame() with no arguments
            ' describes the method currently running, so each handler reports its own name, and
            ' the same text is copied to the clipboard.
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the current cell's text in RibbonButton1 and its one-based position in the two labels;
    ''' for example, grid Row 0 and Col 2 read "Row 1" and "Col 3". It is called after the initial
    ''' load, after searches, on navigation keys and on mouse clicks.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try

            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " + CStr(C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " + CStr(C1TrueDBGrid1.Col + 1)

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try

    End Sub

    ''' <summary>
    ''' Commits the grid's pending edit and writes all DataSet changes through the adapter without
    ''' asking the user.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor
            ' EndEdit moves the row still being edited in the grid into the DataSet; without it
            ' the last typed change would not show up in GetChanges.
            Me.BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row is added, modified or deleted, so an
            ' untouched DataSet never reaches the database.
            If IsNothing(BGA_dataset.GetChanges) = False Then
                ' With AcceptChangesDuringUpdate on, each row written successfully is marked
                ' unchanged, so a later save or save prompt does not send it again.
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            Me.Cursor = Cursors.Default

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    ''' <summary>
    ''' Performs the same save as Update_DataBASE, but only when the user answers Yes; answering No
    ''' leaves the changes pending in the DataSet.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try

            Application.DoEvents()
            Me.BindingSource1.EndEdit()

            If IsNothing(BGA_dataset.GetChanges) = False Then

                Dim MsgAVV As DialogResult
                ' Yes is the default button, so pressing Enter saves.
                MsgAVV = MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If MsgAVV = DialogResult.Yes Then

                    Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                    Me.BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand

                End If

            End If

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    'Zoom griglia
    Dim BGA_Zoom_colWidths As New ArrayList
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' Scales row height, record selector width, font size and each column width by pcnt. Example:
    ''' a loaded row height of 20 and font size 9 at pcnt 1.5 give a row height of 30 and a font
    ''' size of 13.5. Columns are matched to stored widths by position, so the stored list needs an
    ''' entry for every current display column.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try

            'Font e altezza riga
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)

            'Larghezza colonne
            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CType(BGA_Zoom_colWidths(i), Single) * pcnt
            Next

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    ''' <summary>
    ''' Each zoom item clears every other zoom check mark before scaling, so only the chosen item
    ''' stays checked; FormClosed reads Zoom100's mark. These handlers report errors with the bare
    ''' message and no method name.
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
            ' A factor of 0.5 halves the baselines; for example, a column loaded at 120 becomes
            ' 60.
            BGA_Zoom(0.5)
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
            ' A factor of 0.6 turns a 120-wide column into 72.
            BGA_Zoom(0.6)
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
        End Try
    End Sub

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
            ' A factor of 1 restores exactly the sizes captured at load, which is the only zoom
            ' state whose layout is written back on close.
            BGA_Zoom(1)
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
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
            ' A factor of 2 doubles the baselines, so a font of 9 becomes 18.
            BGA_Zoom(2)
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(SQL_exception.Message)
            MsgBox(SQL_exception.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save pending edits, clears the filter bar on every column, then reloads the whole
    ''' table ordered by ID. Load_DataBASE shows its own errors; anything else raised here is
    ''' dropped without a message.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try

            Application.DoEvents()
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns.Item(i).FilterText = ""
                C1TrueDBGrid1.Columns.Item(i).FilterApplyText = False
            Next

            Dim QRY As String = "Select * From CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI ORDER BY ID"
            Load_DataBASE(QRY)

            Me.Cursor = Cursors.Default

        Catch SQL_exception As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The menu item's check mark is read before it is flipped at the end. When unchecked, every
    ''' column gets a multi-select filter dropdown; when checked, the dropdowns are removed. The
    ''' mark is then toggled to match the new state.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                If ColumnFilterToolStripMenuItem.Checked = False Then
                    C1TrueDBGrid1.Columns.Item(i).FilterDropdown = True
                    C1TrueDBGrid1.Columns.Item(i).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns.Item(i).FilterDropdown = False
                    C1TrueDBGrid1.Columns.Item(i).FilterMultiSelect = False
                End If
            Next
            ColumnFilterToolStripMenuItem.Checked = Not ColumnFilterToolStripMenuItem.Checked
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            ' The export format and destination are left entirely to the grid's own export method.
            C1TrueDBGrid1.ExportTo()
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing raises FormClosed, which offers to save and may store the layout.
            Me.Close()
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    ''' <summary>
    ''' Any committed cell change enables the save button; SaveDBbutton_Click disables it again
    ''' after writing.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            SaveDBbutton.Enabled = True
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    ''' <summary>
    ''' Grid shortcuts: F3 searches the current column, F4 searches every column, Shift+F1 copies
    ''' the current cell and F1 pastes into it. Each search first offers to save, because the reload
    ''' replaces the DataSet.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try

            If e.Alt = False And e.KeyCode = Keys.F3 Then

                Verifica_Modifiche_DataBASE()

                ' The current cell's value becomes the input box default, and its column's
                ' DataField names the field to filter and sort on.
                Dim CURCEL = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim CURFIELD = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim CURROW = C1TrueDBGrid1.Col
                Dim res = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf _
                                   & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf _
                                   & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", CURCEL)
                ' The user's * wildcards become SQL %, so "Ro*" becomes "Ro%". A lone "*" becomes
                ' "%", which matches every non-null value and so only re-sorts by this field.
                res = Replace(res, "*", "%")

                ' InputBox returns an empty string on Cancel, and VB compares a String with
                ' Nothing as if it were "", so Cancel or an empty entry ends the search without
                ' reloading.
                If res = Nothing Then Exit Sub
                ' Doubling apostrophes keeps a quote in the input from closing the SQL literal;
                ' for example, l'asse becomes l''asse.
                res = Replace(res, "'", "''")
                Me.Cursor = Cursors.WaitCursor

                ' Example: field TECNICO with input Ro* gives WHERE
                ' [CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.TECNICO] Like 'Ro%' ORDER BY TECNICO.
                Dim QRY As String = "SELECT * FROM CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI WHERE " & "[CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI." & CURFIELD & "] Like '" & res & "'" & " ORDER BY " & CURFIELD

                ' The reload replaces the DataSet, and the status strip is then refreshed for the
                ' new current cell.
                Load_DataBASE(QRY)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()

                Me.Cursor = Cursors.Default

            End If

            If e.Alt = False And e.KeyCode = Keys.F4 Then

                Verifica_Modifiche_DataBASE()

                Dim CURCEL = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim CURFIELD = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim CURROW = C1TrueDBGrid1.Col
                Dim res = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf _
                                   & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf _
                                   & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", CURCEL)
                ' F4 uses the same wildcard, cancel and quoting rules as F3.
                res = Replace(res, "*", "%")

                If res = Nothing Then Exit Sub
                res = Replace(res, "'", "''")

                Dim strSQL As String = "SELECT * FROM CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI "
                strSQL = strSQL & "WHERE "

                Dim Appo As String = Nothing
                ' Builds one LIKE test per grid column joined by OR, leaving the OR off the last
                ' one. With columns A, B and C and input x% the clause reads [..A] LIKE 'x%' OR
                ' [..B] LIKE 'x%' OR [..C] LIKE 'x%'. Appo starts as Nothing, which & treats as an
                ' empty string.
                For j As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                    If j = C1TrueDBGrid1.Columns.Count - 1 Then
                        Appo = Appo & "[CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI." & C1TrueDBGrid1.Columns(j).DataField.ToString & "] LIKE " & "'" & res & "' "
                    Else
                        Appo = Appo & "[CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI." & C1TrueDBGrid1.Columns(j).DataField.ToString & "] LIKE " & "'" & res & "' OR "
                    End If
                Next

                ' Sorting still uses the field of the column that was current when F4 was pressed.
                strSQL = strSQL & Appo & "ORDER BY " & CURFIELD

                Load_DataBASE(strSQL)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()

            End If

            'SHIFT + F1 - Copia dati da griglia
            If e.Shift = True And e.KeyCode = Keys.F1 Then
                ' The clipboard is cleared first, so copying an empty cell leaves the clipboard
                ' empty rather than holding older text.
                Clipboard.Clear()
                If Convert.ToString(Me.C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then
                    Clipboard.SetText(Me.C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString())
                End If
            End If

            ' Plain F1 writes the clipboard text into the current cell with the editor closed.
            ' Ctrl+F1 also meets this condition, so it runs here first and then again in the next
            ' block with the editor open.
            If e.Shift = False And e.KeyCode = Keys.F1 Then
                C1TrueDBGrid1.EditActive = False
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText()
            End If

            If e.Shift = False And e.Control = True And e.KeyCode = Keys.F1 Then
                C1TrueDBGrid1.EditActive = True
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText()
            End If

        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Only navigation keys refresh the status strip; typing in a cell does not.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            ' A click refreshes the status strip to show the clicked cell.
            Aggiorna_Dati_Griglia()
        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click
        ' The clipboard is cleared first, so an empty status text leaves the clipboard empty.
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Commits and saves pending changes the same way as Update_DataBASE, then disables the button
    ''' until the next cell change or navigator delete. The bulk delete and duplicate handlers call
    ''' it directly.
    ''' </summary>
    Private Sub SaveDBbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDBbutton.Click
        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor
            Me.BindingSource1.EndEdit()

            If IsNothing(BGA_dataset.GetChanges) = False Then
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            ' This line is reached only when the write succeeds; after an error the button stays
            ' enabled, so the user can try again.
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row the grid is currently showing, which after a filter means only the
    ''' filtered rows.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try

            Application.DoEvents()

            Dim MsgAVV As DialogResult
            MsgAVV = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' The wait cursor is set before the answer is checked and is reset below when the user
            ' answers No.
            Me.Cursor = Cursors.WaitCursor

            If MsgAVV = DialogResult.Yes Then

                ' The loop walks from the last row up to row 0, so a delete never shifts the index
                ' of a row still to be visited. Each deletion is written to the database at once
                ' through SaveDBbutton_Click.
                For i As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1 To 0 Step -1
                    C1TrueDBGrid1.Row = i
                    C1TrueDBGrid1.Delete()
                    SaveDBbutton_Click(sender, e)
                Next
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", vbInformation + vbOKOnly, "Zaldenix Info")

            End If

            Me.Cursor = Cursors.Default

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' The navigator's delete only changes the DataSet, so the save button is enabled to let
        ' the user write that change.
        SaveDBbutton.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a landscape print preview of the grid with a bold page header and the column headers
    ''' repeated on each page.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        With C1TrueDBGrid1.PrintInfo
            Dim printFont As System.Drawing.Font
            printFont = New Font(.PageHeaderStyle.Font.Name, .PageHeaderStyle.Font.Size, FontStyle.Bold)
            .PageHeaderStyle.Font = printFont
            .PageHeader = "Project - REVISION db Cable installation"
            .RepeatColumnHeaders = True
            ' The print engine replaces \p with the page number.
            .PageFooter = "Page: \p"
            .UseGridColors = False
            .PageSettings.Landscape = True
            ' PaperSize dimensions are in hundredths of an inch, so this page is 11.70 by 16.55
            ' inches.
            .PageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A3", 1170, 1655)
            .PrintPreview()
        End With
    End Sub

    ''' <summary>
    ''' Fills a fixed description, today's date and project values from the application settings
    ''' into whichever grid row is current when the Add New button is released, normally the row the
    ''' navigator has just added.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BindingNavigatorAddNewItem.MouseUp
        Try

            Application.DoEvents()

            Dim oDate As Date = DateTime.Now
            ' "d" is the current culture's short date pattern, so the stored text depends on the
            ' machine's regional settings.
            Dim strDateTime As String = oDate.ToString("d")

            C1TrueDBGrid1.Columns("DESCRIZIONE").Value = "Rev.Description"
            C1TrueDBGrid1.Columns("DATA").Value = strDateTime
            C1TrueDBGrid1.Columns("CLIENTE_1").Value = My.Settings.Project_Info_CUSTOMER
            C1TrueDBGrid1.Columns("CODICE_CLIENTE").Value = My.Settings.Project_Info_JOB
            C1TrueDBGrid1.Columns("TITOLO_1").Value = My.Settings.Project_Info_DESCRIPTION
            C1TrueDBGrid1.Columns("TECNICO").Value = My.Settings.Project_Info_REVAPPROVED
            C1TrueDBGrid1.Columns("RIFERIMENTO_CHECK").Value = My.Settings.Project_Info_REVCHECKED
            C1TrueDBGrid1.Columns("RIFERIMENTO_DATA").Value = My.Settings.Project_Info_DATE

        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid1.Click

    End Sub

    ''' <summary>
    ''' Copies every row that shares the current row's REVISIONE value into new rows with REVISIONE
    ''' 'XX' and today's date, copies the other listed columns unchanged, then reloads the whole
    ''' table.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try

            Dim oDate As Date = DateTime.Now
            ' The # date literal in the SQL below is read month first, so the date is formatted
            ' with the invariant culture; day 5 of month 3 becomes #03/05/ followed by the year.
            Dim strDateTime As String = oDate.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)

            Application.DoEvents()

            Dim MsgAVV As DialogResult
            MsgAVV = MessageBox.Show("Do you want duplicate current Revision ?", "DalroZo Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            Me.Cursor = Cursors.WaitCursor

            If MsgAVV = DialogResult.Yes Then

                ' Saving first puts pending edits in the database, so the INSERT ... SELECT copies
                ' the edited values and the reload afterwards loses nothing.
                SaveDBbutton_Click(sender, e)

                Dim StrQry As String = ""
                ' The INSERT column list and the SELECT list must keep the same order and count.
                ' The first and third values are replaced by 'XX' and the date literal; the rest
                ' come from the matching source columns.
                StrQry = StrQry + "INSERT INTO CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI ( REVISIONE, DESCRIZIONE, DATA, TECNICO, RIFERIMENTO_DATA, RIFERIMENTO_DISEGNO, RIFERIMENTO_CHECK, CLIENTE_1, CLIENTE_2, CODICE_CLIENTE, CODICE_DISEGNO, CODICE_EQUAL, OBTEINED_FROM, SUBSTITUITE_FOR, REPLACED_BY, REVISIONE_CORRENTE, NUMERO_PAGINA1, TITOLO_1, TITOLO_2, TITOLO_3, REPLACES, SCALE_DOC, FORMAT, SHEETS ) "
                StrQry = StrQry + "Select 'XX' As Espr1, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.DESCRIZIONE, #" & strDateTime & "# As Espr2 , CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.TECNICO, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.RIFERIMENTO_DATA, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.RIFERIMENTO_DISEGNO, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.RIFERIMENTO_CHECK, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.CLIENTE_1, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.CLIENTE_2, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.CODICE_CLIENTE, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.CODICE_DISEGNO, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.CODICE_EQUAL, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.OBTEINED_FROM, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.SUBSTITUITE_FOR, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.REPLACED_BY, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.REVISIONE_CORRENTE, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.NUMERO_PAGINA1, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.TITOLO_1, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.TITOLO_2, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.TITOLO_3, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.REPLACES, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.SCALE_DOC, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.FORMAT, CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.SHEETS "
                StrQry = StrQry + "From CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI "
                ' OLE DB binds ? by position, so the parameter name given below serves only as a
                ' label.
                StrQry = StrQry + "Where (((CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI.REVISIONE) = ?));"

                Dim objConnQ1 As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                objConnQ1.Open()
                Dim objCmd As OleDbCommand = New OleDbCommand(StrQry, objConnQ1)
                ' The value comes from the grid's current row, so when several rows share that
                ' revision all of them are copied.
                objCmd.Parameters.AddWithValue("@REVISIONE", C1TrueDBGrid1.Columns("REVISIONE").Value.ToString)
                Try
                    objCmd.ExecuteNonQuery()
                Finally
                    objConnQ1.Close()
                End Try

                ' The reload runs through View All, which clears the column filters and, after the
                ' earlier save, finds nothing to offer for saving.
                ViewAllToolStripMenuItem_Click(sender, e)
                MsgBox("Duplicate revision successfully ... ", vbInformation + vbOKOnly, "DalroZo Info")

                SaveDBbutton.Enabled = False

            End If

            Me.Cursor = Cursors.Default

        Catch SQL_exception As Exception

            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)

        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid, applies the saved layout, loads the whole table, undocks and places the
    ''' form, then records the zoom baselines.
    ''' </summary>
    Private Sub PRJ_Revisione_INSTALLAZIONECAVIevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            C1TrueDBGrid1.DataSource = BindingSource1

            ' The layout file sits next to the executable and is the same file written on close
            ' when zoom is 100%.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath + "\Cevo.PRJ_REV_INS.Grd-01.xml")
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The preview window is sized to 80% of the screen; for example, 1920 by 1080 gives
            ' 1536 by 864.
            C1TrueDBGrid1.PreviewInfo.Size = New Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            Dim QRY As String = "Select * From CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI ORDER BY ID"
            Load_DataBASE(QRY)
            Aggiorna_Dati_Griglia()

            ' The form keeps its current size after Dock is set to None and is moved to the
            ' top-left corner of its container.
            Dim FORM_SIZEW As Integer = Size.Width
            Dim FORM_SIZEH As Integer = Size.Height
            Dock = DockStyle.None
            Size = New Size(FORM_SIZEW, FORM_SIZEH)
            Location = New Point(0, 0)

            Dim LOADCM = CInt(SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54)

            DimW.Visible = False
            DimH.Visible = False

            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle

            'Dimensionamento griglia

            ' recupera larghezza colonne
            For Each ddc As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns ' iterate through all columns
                ' Baselines are taken after the layout and data are loaded, so zoom factors apply
                ' to the saved widths. BGA_Zoom depends on these values, and this handler is the
                ' only place that sets them.
                BGA_Zoom_colWidths.Add(CType(ddc.Width, Single))
            Next
            ' recupera altezza riga e larghezza indicatore selezione record
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' recupera dimensione font
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            Me.Cursor = Cursors.Default

        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save pending edits and writes the layout only at 100% zoom, so the file never
    ''' stores scaled sizes that would become the next baselines. It then hides the form.
    ''' </summary>
    Private Sub PRJ_Revisione_INSTALLAZIONECAVIevo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            Verifica_Modifiche_DataBASE()

            Dim FRMNAME As String

            For i As Integer = 0 To Application.OpenForms.Count - 1
                FRMNAME = Application.OpenForms.Item(i).Name.ToString
                If FRMNAME = "MDIParent1" Then
                End If
            Next

            If Zoom100.Checked = True Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath + "\Cevo.PRJ_REV_INS.Grd-01.xml")
            End If

            Me.Visible = False

        Catch SQL_exception As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName = sf.GetMethod()
            Dim MsgAVV As String = SQL_exception.Message + vbCrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MsgAVV, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MsgAVV)
        End Try
    End Sub

End Class
