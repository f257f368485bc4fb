' Shows a database table of revision records in an editable grid and writes grid edits back to the
' same database. Load_DataBASE runs a SELECT, fills a DataSet and rebinds the grid. The save paths
' (Update_DataBASE, Verifica_Modifiche_DataBASE and the Save button) push pending DataSet changes
' through the shared adapter. Search keys, filters, zoom, print preview, row deletion and revision
' duplication all work through that shared connection, adapter, command builder and DataSet. The
' form's Load handler must run first: it restores the grid layout, loads all rows and records the
' baseline sizes that zoom scales from.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports C1.C1Excel
''' <summary>Project - REVISION db Conduit filling list</summary>
''' <summary>
''' The form loads CARTIGLIO_TABELLA_TUBI into a DataSet that is bound through BindingSource1 to the
''' grid. Edits are written back through an OLE DB command builder.
''' </summary>
Public Class PRJ_Revisione_TUBIevo
    ''' <summary>
    ''' Opened and closed inside Load_DataBASE, so it is normally closed when the adapter later runs
    ''' Update. A DataAdapter opens a closed connection itself for the update and closes it again
    ''' afterwards.
    ''' </summary>
    Dim BGA_connection As OleDb.OleDbConnection
    ''' <summary>
    ''' Holds the adapter from the most recent successful load, so saves always target the rows of
    ''' the last query shown in the grid.
    ''' </summary>
    Dim BGA_dataadapter As OleDb.OleDbDataAdapter
    Dim BGA_dataset As DataSet
    ''' <summary>
    ''' Generates the INSERT, UPDATE and DELETE commands from the adapter's SELECT. That generation
    ''' needs a key or unique column in the selected rows, which the "SELECT *" queries here return.
    ''' </summary>
    Dim BGA_builder As OleDb.OleDbCommandBuilder
    Dim BGA_connection_db2 As OleDb.OleDbConnection
    Dim BGA_dataadapter_db2 As OleDb.OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDb.OleDbCommandBuilder
    Dim QRY_STRING_Order As String = Nothing

    ''' <summary>
    ''' Replaces the grid contents with the result of QRY_STRING. Every caller passes a full SELECT
    ''' on CARTIGLIO_TABELLA_TUBI, and the rows go into a table of that same name so the binding
    ''' member and the save calls match.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            ' Saved before the query runs, so the setting holds the last query attempted even when
            ' the fill fails.
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim display As String = QRY_STRING
            BGA_connection = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            Dim newDataset As New DataSet()
            Dim newAdapter As New OleDb.OleDbDataAdapter(display, BGA_connection)
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)
            ' Fill adds rows with AcceptChanges applied, so right after a load GetChanges returns
            ' Nothing and no save is pending.
            newAdapter.Fill(newDataset, "CARTIGLIO_TABELLA_TUBI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            ' Setting the DataSource to the new DataSet detaches the grid from the old one, and
            ' any unsaved edits in the old DataSet are lost. For that reason, callers that reload
            ' first call Verifica_Modifiche_DataBASE.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "CARTIGLIO_TABELLA_TUBI"
            C1TrueDBGrid1.DataSource = BindingSource1
            ' The True argument keeps the grid's existing column layout, which was loaded from the
            ' XML file, instead of rebuilding the columns from the new table.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "CARTIGLIO_TABELLA_TUBI", True)
            ' Closed straight after binding because the DataSet works offline. Later saves reopen
            ' the connection through the adapter.
            BGA_connection.Close()
        Catch ex As Exception
            ' Fill may throw while the connection is open, so the connection is closed here to
            ' avoid leaving it open after a bad query.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame built with no arguments describes the current method, so the message
            ' names the method that failed. The same pattern recurs in every handler below.
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            ' The message gets a second line, "(FormName - MethodName)". It is shown and also
            ' copied to the clipboard so the user can paste it.
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the ribbon read-outs from the grid's current cell. It is called after navigation
    ''' keys, mouse clicks, searches and deletions.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            ' The ribbon button text becomes the cell's text, which RibbonButton1_Click can later
            ' copy to the clipboard.
            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            ' Row and Col are zero-based, so the labels add one. For example, Row 0 and Col 2 show
            ' as "Row 1" and "Col 3".
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Saves pending changes without asking. Unlike the Save button, it leaves SaveDBbutton's
    ''' enabled state alone.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits the edit in progress into the DataSet. Without it, a value still
            ' being typed would not appear in GetChanges and would not be saved.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row was added, changed or deleted, so the adapter
            ' is only called when there is something to write.
            If Not IsNothing(BGA_dataset.GetChanges) Then
                ' With this on, each row written successfully is marked Unchanged, so a later
                ' GetChanges check does not write it again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_TUBI")
                ' After the update, the builder's generated UPDATE command is assigned to the
                ' adapter as its explicit UpdateCommand.
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Asks before saving, and only when changes are pending. It is called before any reload and on
    ''' close so that edits can be kept before the DataSet is replaced or the form goes away.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()
            BindingSource1.EndEdit()
            ' The pending edit is committed by the EndEdit above before this check, so a cell
            ' still in edit mode counts as a change.
            If Not IsNothing(BGA_dataset.GetChanges) Then
                ' The Yes button is the default, so pressing Enter saves. Choosing No leaves the
                ' changes in the DataSet, and the caller's next reload then discards them.
                Dim SaveDB As DialogResult = MessageBox.Show("The database has been modified, do you want to save it ? ", _
                "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If SaveDB = DialogResult.Yes Then
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_TUBI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' These baseline values are captured once in the Load handler, after the layout is restored.
    ''' They are the 100% sizes that every zoom level multiplies.
    ''' </summary>
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' Holds one Single width for each display column of split 0, in display order. BGA_Zoom reads
    ''' it by the same index.
    ''' </summary>
    Dim BGA_Zoom_colWidths As New ArrayList
    ''' <summary>
    ''' Scales from the saved baseline rather than from the current sizes, so zoom steps do not
    ''' compound. For example, a baseline row height of 20 at 1.5 becomes 30, and a later 0.5 gives
    ''' 10, not 15. The integer properties take the Single product through VB's implicit rounding to
    ''' the nearest even value, so 25 × 0.5 = 12.5 becomes 12.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            ' row height
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            ' record selector width
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            ' font size
            C1TrueDBGrid1.Styles("Normal").Font = New Font _
                (C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            ' change columns widths
            Dim col As Integer
            ' Assumes split 0 still has the same number of display columns as when the baseline
            ' was captured. An index beyond the stored list throws and is reported by the Catch.
            For col = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' ArrayList holds Object values, so each width is converted back to Single before
                ' it is scaled.
                C1TrueDBGrid1.Splits(0).DisplayColumns(col).Width = CSng(BGA_Zoom_colWidths(col)) * pcnt
            Next col
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Each Zoom handler marks its own menu item, clears the other eight so exactly one is checked,
    ''' and then scales the grid. The checked state matters on close, where the layout is saved only
    ''' at 100%.
    ''' </summary>
    Private Sub Zoom50_Click(sender As System.Object, e As System.EventArgs) Handles Zoom50.Click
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
    Private Sub Zoom60_Click(sender As System.Object, e As System.EventArgs) Handles Zoom60.Click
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
    Private Sub Zoom70_Click(sender As System.Object, e As System.EventArgs) Handles Zoom70.Click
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
    Private Sub Zoom80_Click(sender As System.Object, e As System.EventArgs) Handles Zoom80.Click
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
    Private Sub Zoom90_Click(sender As System.Object, e As System.EventArgs) Handles Zoom90.Click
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
    ''' At 1.0 the grid returns exactly to the baseline captured at load.
    ''' </summary>
    Private Sub Zoom100_Click(sender As System.Object, e As System.EventArgs) Handles Zoom100.Click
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
            BGA_Zoom(1.0)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Zoom120_Click(sender As System.Object, e As System.EventArgs) Handles Zoom120.Click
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
    Private Sub Zoom150_Click(sender As System.Object, e As System.EventArgs) Handles Zoom150.Click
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
    Private Sub Zoom200_Click(sender As System.Object, e As System.EventArgs) Handles Zoom200.Click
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
            BGA_Zoom(2.0)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Clears every column filter and reloads the whole table ordered by ID.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()
            ' Called before the reload so the user can save pending edits. The reload replaces the
            ' DataSet, and unsaved changes would be lost without this prompt.
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor
            Dim i As Integer
            ' Both the filter text and its applied flag are reset, so no column keeps hiding rows
            ' after the reload.
            For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(i).FilterText = ""
                C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next i
            Dim QRY_STRING As String = "Select * From CARTIGLIO_TABELLA_TUBI ORDER BY ID"
            Load_DataBASE(QRY_STRING)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the drop-down filter boxes on every grid column together.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim i As Integer
            ' Read once before the loop, so every column gets the same setting even though the
            ' menu's Checked state changes inside the loop.
            Dim filterOn As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                If filterOn Then
                    C1TrueDBGrid1.Columns(i).FilterDropdown = True
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = True
                    ColumnFilterToolStripMenuItem.Checked = True
                Else
                    C1TrueDBGrid1.Columns(i).FilterDropdown = False
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = False
                    ColumnFilterToolStripMenuItem.Checked = False
                End If
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the export to the grid's own ExportTo, which works on the grid's current rows.
    ''' </summary>
    Private Sub ExportDataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Fires when a cell edit is about to be committed, so the Save button becomes available as
    ''' soon as data is changed.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As System.Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' F3 searches the current column, F4 searches all columns, and the F1 combinations copy or
    ''' paste the current cell through the clipboard.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            ' Each key test is a separate If rather than ElseIf, so one keystroke can match more
            ' than one branch.
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                Dim str As String
                Dim Search As String
                Dim Field As String
                Dim ID As Integer
                Dim QRY_STRING As String
                Verifica_Modifiche_DataBASE()
                ' The current cell's value is offered as the default search text, and its
                ' DataField names the column to filter on.
                Search = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Field = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                ID = C1TrueDBGrid1.Col
                str = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf & _
                               "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                               vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                                 vbCrLf, "Pelrerio Info", Search)
                ' The user's "*" wildcard becomes SQL LIKE's "%". For example, "ab*" becomes
                ' "ab%", which matches values starting with "ab". A lone "*" becomes "%", which
                ' matches every non-null value, so the result is the table reordered by this
                ' field.
                str = Replace(str, "*", "%")
                ' InputBox returns an empty string on Cancel. In VB an empty string compares equal
                ' to Nothing, so Cancel exits without reloading.
                If str = Nothing Then Exit Sub
                ' Doubling quotes keeps a value such as O'Neil, written as O''Neil, from closing
                ' the SQL string literal early.
                str = Replace(str, "'", "''")
                Me.Cursor = Cursors.WaitCursor
                ' For column DESCRIZIONE and text "ab%", this builds: SELECT * FROM
                ' CARTIGLIO_TABELLA_TUBI WHERE [CARTIGLIO_TABELLA_TUBI.DESCRIZIONE] Like 'ab%'
                ' ORDER BY DESCRIZIONE.
                QRY_STRING = "SELECT * FROM CARTIGLIO_TABELLA_TUBI WHERE " & "[" _
                             & "CARTIGLIO_TABELLA_TUBI." & Field & "]" & " Like " & "'" & str & "'" & " ORDER BY " & Field
                Load_DataBASE(QRY_STRING)
                ' The fresh DataSet has no pending changes, so this call only ends any binding
                ' edit and resets the cursor.
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If
            ' Same flow as F3, but the pattern is tested against every grid column and the rows
            ' are still ordered by the current column.
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                Dim str As String
                Dim Search As String
                Dim Field As String
                Dim ID As Integer
                Dim QRY_STRING As String
                Verifica_Modifiche_DataBASE()
                Search = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Field = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                ID = C1TrueDBGrid1.Col
                str = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf & _
                               "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                               vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                                 vbCrLf, "Pelrerio Info", Search)
                str = Replace(str, "*", "%")
                If str = Nothing Then Exit Sub
                str = Replace(str, "'", "''")
                ' The WHERE clause is built column by column from the grid's DataField names, not
                ' from the table schema.
                QRY_STRING = "SELECT * FROM CARTIGLIO_TABELLA_TUBI "
                QRY_STRING = QRY_STRING & "WHERE "
                Dim QRY_STRING_WHERE As String = Nothing
                Dim i As Integer
                ' Every column but the last adds " OR " after its test, and the last adds a plain
                ' space. With columns A, B and C the clause is: [T.A] LIKE 's' OR [T.B] LIKE 's'
                ' OR [T.C] LIKE 's'.
                For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                    If i = C1TrueDBGrid1.Columns.Count - 1 Then
                        QRY_STRING_WHERE = QRY_STRING_WHERE & "[" & "CARTIGLIO_TABELLA_TUBI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "]" & " LIKE " & "'" & str & "'" & " "
                    Else
                        QRY_STRING_WHERE = QRY_STRING_WHERE & "[" & "CARTIGLIO_TABELLA_TUBI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "]" & " LIKE " & "'" & str & "'" & " OR "
                    End If
                Next i
                ' QRY_STRING_WHERE starts as Nothing, and VB concatenation treats Nothing as an
                ' empty string, so the first column's text begins the clause.
                QRY_STRING = QRY_STRING & QRY_STRING_WHERE & "ORDER BY " & Field
                Load_DataBASE(QRY_STRING)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If
            ' Shift+F1 copies the current cell's value to the clipboard.
            If e.Shift = True And (e.KeyCode = Keys.F1) Then
                Clipboard.Clear()
                ' A null or empty cell is skipped, because Clipboard.SetText throws on an empty
                ' string.
                If Convert.ToString(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then Clipboard.SetText(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString)
            End If
            ' F1 without Shift pastes the clipboard text into the current cell after leaving edit
            ' mode. Ctrl+F1 also satisfies this test, so it runs this branch before the next one.
            If e.Shift = False And e.KeyCode = Keys.F1 Then
                C1TrueDBGrid1.EditActive = False
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If
            ' Ctrl+F1 sets the value again with the editor active, leaving the cell in edit mode
            ' with the pasted text.
            If e.Shift = False And e.Control = True And (e.KeyCode = Keys.F1) Then
                C1TrueDBGrid1.EditActive = True
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Only navigation keys refresh the read-outs, because these are the keys that move the current
    ''' cell.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' VB's Or on Booleans evaluates every comparison, which has no side effect here since
            ' each one only reads e.KeyCode.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.PageUp Or _
             e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' A mouse click can move the current cell, so the ribbon read-outs are refreshed.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the cell text shown on the ribbon button.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        ' Skipped when the text is empty, because Clipboard.SetText throws on an empty string.
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub
    ''' <summary>
    ''' Saves the same way as Update_DataBASE and then disables the button until the next edit or
    ''' delete re-enables it. Other handlers call it directly to force a save.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As System.Object, e As System.EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges) Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_TUBI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If
            ' Disabled only after a save that did not throw. On failure, the Catch leaves the
            ' button enabled.
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every row currently visible in split 0, which after filtering is only the filtered
    ''' rows, and saves after each delete.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            Application.DoEvents()
            ' The No button is the default, so pressing Enter does not delete anything.
            Dim SaveDB As DialogResult = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If SaveDB = Windows.Forms.DialogResult.Yes Then
                Dim i As Integer
                ' The bounds are evaluated once, and running from -1 to Count-2 repeats exactly
                ' Count times. For example, 5 visible rows give i = -1 to 3, which is 5 deletions.
                ' With 0 rows the range is -1 to -2, so the loop body never runs.
                For i = -1 To C1TrueDBGrid1.Splits(0).Rows.Count - 2
                    C1TrueDBGrid1.Row = 0
                    ' Always deletes the first row. The remaining rows shift up, so the counter
                    ' only controls how many rows are removed.
                    C1TrueDBGrid1.Delete()
                    ' Saving after each delete writes it to the database at once, so rows removed
                    ' before an error stay deleted.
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
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    ''' <summary>
    ''' The navigator removes the row itself. This handler only enables saving so the deletion can
    ''' be written.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        SaveDBbutton.Enabled = True
    End Sub
    ''' <summary>
    ''' Prints the grid in a preview window, using landscape A3 and repeating the column headers on
    ''' each page.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        With C1TrueDBGrid1.PrintInfo
            Dim ft As Font
            ' A new bold Font is built from the header font's current name and size, because a
            ' Font's style cannot be changed on an existing Font.
            ft = New Font(.PageHeaderStyle.Font.Name, .PageHeaderStyle.Font.Size, FontStyle.Bold)
            .PageHeaderStyle.Font = ft
            .PageHeader = "Project - REVISION db Conduit filling list "
            .RepeatColumnHeaders = True
            ' The grid's print engine replaces \p with the page number.
            .PageFooter = "Page: \p"
            .UseGridColors = False
            .PageSettings.Landscape = True
            ' PaperSize dimensions are in hundredths of an inch, so 1170 × 1655 is 11.7 × 16.55
            ' inches, the size of A3 paper.
            .PageSettings.PaperSize = New Printing.PaperSize("A3", 1170, 1655)
            .PrintPreview()
        End With
    End Sub
    ''' <summary>
    ''' Fills the current row with default values: a description placeholder, today's date and
    ''' project details from the application settings.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles BindingNavigatorAddNewItem.MouseUp
        Try
            Application.DoEvents()
            Dim NOW_DATE As DateTime = DateTime.Now
            ' "d" is the current culture's short date pattern, so the text written to DATA depends
            ' on the machine's regional settings.
            Dim FormatDateTime As String = NOW_DATE.ToString("d")
            ' Columns are addressed by name. If one of these names is missing, the assignment
            ' throws and the remaining defaults are not set.
            C1TrueDBGrid1.Columns("DESCRIZIONE").Value = "Rev.Description"
            C1TrueDBGrid1.Columns("DATA").Value = FormatDateTime
            C1TrueDBGrid1.Columns("CLIENTE_1").Value = My.Settings.Project_Info_CUSTOMER
            C1TrueDBGrid1.Columns("CODICE_CLIENTE").Value = My.Settings.Project_Info_JOB
            C1TrueDBGrid1.Columns("TITOLO_1").Value = My.Settings.Project_Info_DESCRIPTION
            C1TrueDBGrid1.Columns("TECNICO").Value = My.Settings.Project_Info_REVAPPROVED
            C1TrueDBGrid1.Columns("RIFERIMENTO_CHECK").Value = My.Settings.Project_Info_REVCHECKED
            C1TrueDBGrid1.Columns("RIFERIMENTO_DATA").Value = My.Settings.Project_Info_DATE
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
    Private Sub C1TrueDBGrid1_Click(sender As Object, e As System.EventArgs) Handles C1TrueDBGrid1.Click
    End Sub

    ''' <summary>
    ''' Duplicates the current revision in the database as new rows with REVISIONE 'XX' and today's
    ''' date, then reloads the grid.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Dim NOW_DATE As DateTime = DateTime.Now
            ' Month/day/year with the invariant culture is the order that a #...# date literal in
            ' Access SQL expects, whatever the user's regional settings are.
            Dim FormatDateTime As String = NOW_DATE.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Application.DoEvents()
            Dim SaveDB As DialogResult = MessageBox.Show("Do you want duplicate current Revision ?", "DalroZo Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If SaveDB = Windows.Forms.DialogResult.Yes Then
                ' Pending grid edits are saved first so the INSERT ... SELECT copies what the user
                ' currently sees.
                Call Me.SaveDBbutton_Click(sender, e)
                ' Copies every row whose REVISIONE equals the parameter. When several rows share
                ' that revision, each one is duplicated. Every copied row gets 'XX' as REVISIONE
                ' and today's date as DATA, and all other listed columns are copied unchanged.
                Dim cmdstr_DB1 As String = ("INSERT INTO CARTIGLIO_TABELLA_TUBI ( REVISIONE, DESCRIZIONE, " _
                & "DATA, TECNICO, RIFERIMENTO_DATA, RIFERIMENTO_DISEGNO, RIFERIMENTO_CHECK, CLIENTE_1, " _
                & "CLIENTE_2, CODICE_CLIENTE, CODICE_DISEGNO, CODICE_EQUAL, OBTEINED_FROM, SUBSTITUITE_FOR, " _
                & "REPLACED_BY, REVISIONE_CORRENTE, NUMERO_PAGINA1, TITOLO_1, TITOLO_2, TITOLO_3, REPLACES, " _
                & "SCALE_DOC, FORMAT, SHEETS ) Select 'XX' As Espr1, CARTIGLIO_TABELLA_TUBI.DESCRIZIONE, #" + FormatDateTime + "# As Espr2 , CARTIGLIO_TABELLA_TUBI.TECNICO, " _
                & "CARTIGLIO_TABELLA_TUBI.RIFERIMENTO_DATA, CARTIGLIO_TABELLA_TUBI.RIFERIMENTO_DISEGNO, " _
                & "CARTIGLIO_TABELLA_TUBI.RIFERIMENTO_CHECK, CARTIGLIO_TABELLA_TUBI.CLIENTE_1, " _
                & "CARTIGLIO_TABELLA_TUBI.CLIENTE_2, CARTIGLIO_TABELLA_TUBI.CODICE_CLIENTE, " _
                & "CARTIGLIO_TABELLA_TUBI.CODICE_DISEGNO, CARTIGLIO_TABELLA_TUBI.CODICE_EQUAL, " _
                & "CARTIGLIO_TABELLA_TUBI.OBTEINED_FROM, CARTIGLIO_TABELLA_TUBI.SUBSTITUITE_FOR, " _
                & "CARTIGLIO_TABELLA_TUBI.REPLACED_BY, CARTIGLIO_TABELLA_TUBI.REVISIONE_CORRENTE, " _
                & "CARTIGLIO_TABELLA_TUBI.NUMERO_PAGINA1, CARTIGLIO_TABELLA_TUBI.TITOLO_1, " _
                & "CARTIGLIO_TABELLA_TUBI.TITOLO_2, CARTIGLIO_TABELLA_TUBI.TITOLO_3, CARTIGLIO_TABELLA_TUBI.REPLACES, " _
                & "CARTIGLIO_TABELLA_TUBI.SCALE_DOC, CARTIGLIO_TABELLA_TUBI.FORMAT, CARTIGLIO_TABELLA_TUBI.SHEETS " _
                & "From CARTIGLIO_TABELLA_TUBI Where (((CARTIGLIO_TABELLA_TUBI.REVISIONE) = ?));")
                Dim conn_DB1 As OleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                conn_DB1.Open()
                ' A separate connection is opened for this command, so the INSERT runs outside the
                ' adapter and the grid's DataSet.
                Dim exc_DB1 As New OleDbCommand(cmdstr_DB1, conn_DB1)
                Try
                    ' OLE DB binds parameters by position to the "?" markers, so the "@REVISIONE"
                    ' name is only a label. The value is the current row's REVISIONE as text.
                    exc_DB1.Parameters.AddWithValue("@REVISIONE", (C1TrueDBGrid1.Columns("REVISIONE").Value).ToString)
                    exc_DB1.ExecuteNonQuery()
                Finally
                    ' The Finally block releases the command and the connection even when the
                    ' INSERT fails, and the outer Catch then reports the error.
                    exc_DB1.Dispose()
                    conn_DB1.Close()
                End Try
                ' Reloads the full table so the new rows appear. Nothing is pending after the save
                ' above, so the save prompt inside does not appear.
                Call Me.ViewAllToolStripMenuItem_Click(sender, e)
                MsgBox("Duplicate revision successfully ... ", MsgBoxStyle.Information, "DalroZo Info")
                SaveDBbutton.Enabled = False
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            'Ripristina il mouse.
            Me.Cursor = Cursors.Default
            'Visualizza eventuali errori
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo Error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: the layout is restored, the data is loaded, and only then are the zoom
    ''' baselines captured from the finished grid.
    ''' </summary>
    Private Sub PRJ_Revisione_TUBIevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' The grid is bound before the layout loads, so the saved column settings are applied
            ' to a bound grid.
            C1TrueDBGrid1.DataSource = BindingSource1
            ' Layout is read from an XML file in the application folder. If the file is missing or
            ' unreadable, the Catch is reached, and both the data load and the zoom baseline
            ' capture are skipped.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_REV_TUB.Grd-01.xml")
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The preview window is 80% of the screen in each direction. For example, a 1920 ×
            ' 1080 screen gives 1536 × 864.
            C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size((My.Computer.Screen.Bounds.Width / 1.25), (My.Computer.Screen.Bounds.Height / 1.25))
            Dim QRY_STRING As String = "Select * From CARTIGLIO_TABELLA_TUBI ORDER BY ID"
            Load_DataBASE(QRY_STRING)
            Aggiorna_Dati_Griglia()
            Dim Wi As Integer = Me.Size.Width
            Dim He As Integer = Me.Size.Height
            ' The current size is read before docking is turned off and then reapplied, so
            ' undocking does not leave the form at another size. The form is then placed at the
            ' top-left of its container.
            Me.Dock = DockStyle.None
            Me.Size = New Size(Wi, He)
            Me.Location = New Point(0, 0)
            Dim dpix As Integer
            dpix = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54
            DimW.Visible = False
            DimH.Visible = False
            ' inizializza stile visuale tabella
            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            ' save original column widths, row height, record selector width, and font size
            Dim col As C1.Win.C1TrueDBGrid.C1DisplayColumn
            ' Captured after the layout and visual style are applied, so 100% zoom means the
            ' layout as loaded. BGA_Zoom depends on these values and would scale to zero before
            ' this point.
            For Each col In C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(col.Width))
            Next
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' On close, offers to save, saves the layout at 100% zoom only, and publishes the last row's
    ''' REVISIONE to the parent window and the settings.
    ''' </summary>
    Private Sub PRJ_Revisione_TUBIevo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Runs while the DataSet and grid are still available, so pending edits can still be
            ' saved.
            Verifica_Modifiche_DataBASE()
            Dim i As Integer
            For i = 0 To Application.OpenForms().Count - 1
                If Application.OpenForms().Item(i).Name.ToString = "MDIParent1" Then
                End If
            Next
            ' Saving only at 100% keeps the scaled widths out of the file. The file is read back
            ' as the baseline on the next load.
            If Zoom100.Checked = True Then C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_REV_TUB.Grd-01.xml")
            ' Count-1 <> -1 simply means at least one row is visible in split 0.
            If C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then
                ' Moving to the last row makes the grid's current REVISIONE the last one in the
                ' current sort order, for example the highest ID after View All.
                BindingSource1.MoveLast()
                CType(MdiParent, MDIParent1).ToolStripStatusLabel12.Text = C1TrueDBGrid1.Columns("REVISIONE").Value.ToString
                ' The value is stored in the settings as text so other parts of the program can
                ' read the latest revision after this form closes.
                My.Settings.REV_tt = C1TrueDBGrid1.Columns("REVISIONE").Value.ToString
            Else
                ' With no rows, the status label shows "**" and the setting is cleared.
                MDIParent1.ToolStripStatusLabel12.Text = "**"
                My.Settings.REV_tt = Nothing
            End If
            Me.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim currentMethod As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            : Clipboard.Clear() : Clipboard.SetText(errore)
        End Try
    End Sub
End Class
