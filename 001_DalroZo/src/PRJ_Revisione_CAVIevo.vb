' A form for editing the CARTIGLIO_TABELLA_CAVI table. Load_DataBASE runs a SELECT into a fresh
' DataSet and rebinds the grid. Later saves write back through the adapter and command builder
' kept from that load, so every search, View All and close first asks whether to save pending
' edits, since a reload replaces the DataSet. F3 and F4 build LIKE queries from user input; F1
' keys copy and paste cell values. The zoom items rescale the grid from baseline sizes captured
' when the form loads. Closing the form saves the grid layout at 100% zoom and sends the last
' row's REVISIONE to the settings and to the MDI parent's status bar.
Imports System
Imports System.data
Imports System.data.OleDb

Imports System.Xml.Serialization
Imports System.drawing.printing


Imports C1.C1Excel
Imports C1.Win.C1Report
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Gauge
Imports C1.Win.C1SplitContainer
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Command.KeyActionEnum
Imports System.Management
Imports System.Globalization


''' <summary>
''' Edits the CARTIGLIO_TABELLA_CAVI table through a DataSet bound to the grid via BindingSource1.
''' Rows reach the database through Save or through the save prompt before a search, View All or on close.
''' Delete-filtered writes each deletion immediately, and duplicating inserts rows directly.
''' </summary>
Public Class PRJ_Revisione_CAVIevo
    '-----------------------------------------------------------------------------------------------------
    Private BGA_connection As System.Data.OleDb.OleDbConnection          ' Database Connection
    ''' <summary>
    ''' Adapter, DataSet and builder always come from the same successful Load_DataBASE call. Update
    ''' relies on the builder's commands for this adapter, so the three must be replaced together.
    ''' </summary>
    Private BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter        ' Database Adapter
    Private BGA_dataset As System.Data.DataSet                           ' DataSet
    Private BGA_builder As System.Data.OleDb.OleDbCommandBuilder         ' Database Command Builder

    Private BGA_connection_db2 As System.Data.OleDb.OleDbConnection          ' Database Connection
    Private BGA_dataadapter_db2 As System.Data.OleDb.OleDbDataAdapter        ' Database Adapter
    Private BGA_dataset_db2 As System.Data.DataSet                           ' DataSet
    Private BGA_builder_db2 As System.Data.OleDb.OleDbCommandBuilder         ' Database Command Builder


    Private QRY_STRING_Order As String = Nothing

    ''' <summary>
    ''' Baseline sizes read once in the Load handler after the layout and data are applied. BGA_Zoom
    ''' always multiplies these, never the current sizes, so zooms do not compound: with a baseline
    ''' row height of 20, 150% gives 30 and a later 50% gives 10, not 15.
    ''' </summary>
    Private BGA_Zoom_rowHeight As Integer
    Private BGA_Zoom_recSelWidth As Integer
    Private BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' One Single per display column of split 0, stored in display order; BGA_Zoom reads entry n
    ''' for display column n.
    ''' </summary>
    Private BGA_Zoom_colWidths As New ArrayList
    '------------------------------------------------------------------------------------------------
    Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            ' The query is saved to settings before the load is tried, so it is stored even when
            ' the Fill below fails.
            My.Settings.BGA_LastQRY = QRY_STRING

            Dim selectSQL As String = QRY_STRING

            ' A new connection is created on every load. It stays referenced by the adapter, which
            ' reuses it for later Update calls after it is closed at the end of this method.
            BGA_connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            Dim newDataset As New System.Data.DataSet
            Dim newAdapter As New System.Data.OleDb.OleDbDataAdapter(selectSQL, BGA_connection)
            ' The builder creates the INSERT, UPDATE and DELETE commands from the adapter's SELECT
            ' text when Update needs them. Saves therefore depend on the query reading one table
            ' and returning its key column, as the SELECT * queries here do.
            Dim newBuilder As New System.Data.OleDb.OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "CARTIGLIO_TABELLA_CAVI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "CARTIGLIO_TABELLA_CAVI"
            C1TrueDBGrid1.DataSource = BindingSource1
            ' The True argument keeps the grid's existing columns, loaded from the layout file,
            ' instead of rebuilding them from the table's schema.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "CARTIGLIO_TABELLA_CAVI", True) ' Bind the hierarchy rowset to the grid
            BGA_connection.Close()

        Catch ex As Exception
            ' On failure, the DataSet, adapter and builder from the previous successful load stay
            ' in the fields and stay bound to the grid.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            ' StackFrame created with no arguments describes this method, so the message names
            ' both the form and the method that failed. The text is also put on the clipboard so
            ' it can be pasted elsewhere.
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Sub Aggiorna_Dati_Griglia()
        Try
            ' Shows the text of the current cell on the ribbon button; RibbonButton1_Click copies
            ' that text back to the clipboard.
            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            ' Row and Col are zero-based and shown one-based: the first row and third column
            ' display as "Row 1" and "Col 3".
            RibbonLabel1.Text = "Row " & (C1TrueDBGrid1.Row + 1)
            ' In VB, + binds tighter than &, so Col + 1 is added before it is joined to the text.
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Sub Update_DataBASE()
        Try
            ' Lets pending window messages run before the wait cursor appears and the save starts.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' EndEdit commits the edit still open in the current row to the DataTable; without it,
            ' GetChanges would not see that row.
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row is added, modified or deleted, so in that
            ' case nothing is sent to the database.
            If Not IsNothing(BGA_dataset.GetChanges) Then
                ' Se ci sono modifiche pendenti nella TABELLA CAVI

                BGA_dataadapter.AcceptChangesDuringUpdate = True
                ' With AcceptChangesDuringUpdate on, each row written is reset to Unchanged, so a
                ' later GetChanges does not send it again.
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_CAVI")
                ' This assignment runs after the write, so it applies only to later Update calls
                ' on this adapter; during this call the builder supplies its commands itself.
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()

            ' The same commit-then-check as Update_DataBASE, but the user is asked before anything
            ' is written.
            BindingSource1.EndEdit()

            If Not IsNothing(BGA_dataset.GetChanges) Then
                ' Se ci sono modifiche pendenti nella TABELLA CAVI

                Dim strMessage As String = "The database has been modified, do you want to save it ? "
                Dim MsgButtons As MessageBoxButtons = System.Windows.Forms.MessageBoxButtons.YesNo
                Dim msgIcon As MessageBoxIcon = MessageBoxIcon.Question
                Dim msgDefButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
                ' Button1 (Yes) is the default, so pressing Enter saves.
                Dim Modify_result As DialogResult = MessageBox.Show(strMessage, "Zaldenix Info", MsgButtons, msgIcon, msgDefButton)
                ' On No, the edits stay only in the current DataSet. Each caller then reloads or
                ' closes the form, which discards them.
                If Modify_result = Windows.Forms.DialogResult.Yes Then
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_CAVI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            ' Baseline times factor; the result is narrowed to whole pixels when stored in the
            ' grid's integer sizes.
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            ' Only the font family and the scaled size carry over to the new font, so the Normal
            ' style is rebuilt at regular weight.
            C1TrueDBGrid1.Styles.Item("Normal").Font = New Font(C1TrueDBGrid1.Styles.Item("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)

            Dim n As Integer
            ' Relies on BGA_Zoom_colWidths having an entry for every display column. If the list
            ' is shorter, for example when the Load handler failed before filling it, the index
            ' raises an error and the catch below reports it.
            For n = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns.Item(n).Width = CSng(BGA_Zoom_colWidths(n)) * pcnt
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub Zoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        ' The nine zoom items act as a radio group: each handler checks its own item, clears the
        ' other eight, then rescales from the baseline.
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
            ' A factor of 1 restores the baseline sizes exactly. Only while this item is checked
            ' does FormClosed save the layout, so scaled sizes are never stored as the next
            ' baseline.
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

    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()
            ' The save prompt must come before the reload, because Load_DataBASE replaces the
            ' DataSet that holds any unsaved edits.
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor

            '  Imposta a blank tutti i filtri della griglia ( X avere tutte le visualizzazioni standard ...)
            Dim i As Integer = 0
            ' Clears the filter text and applied-filter flag on every column, so the reloaded
            ' table is shown in full.
            For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(i).FilterText = ""
                C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next i

            ' The same query the Load handler uses, so View All returns to the form's opening
            ' view.
            Dim selectSQL As String = "Select * From CARTIGLIO_TABELLA_CAVI ORDER BY ID"
            '---------------------------------------------------------------------------------------------------------
            Load_DataBASE(selectSQL)
            '---------------------------------------------------------------------------------------------------------

            '-------------------------------------------------
            Me.Cursor = Cursors.Default
            '----------------------------------------------------
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColumnFilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim i As Integer = 0
            ' The new state is read once before the loop so every column gets the same setting. If
            ' the grid has no columns the loop never runs and the menu check mark does not change.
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
            Next i

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            '----------------------------------------------------------------------
            C1TrueDBGrid1.ExportTo()
            '-----------------------------------------------------------------------

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing runs the FormClosed handler, which asks to save, saves the layout and
            ' publishes the last REVISIONE.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            '---------------------------------------------------------------------
            ' Attivazione pulsante SAVE
            '---------------------------------------------------------------------
            SaveDBbutton.Enabled = True
            '---------------------------------------------------------------------

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown


        Try
            ''Shift+F1 key pressed = COPY CELL VALUE
            '' Ctrl+F1 or only F1 = PASTE CELL VALUE
            Dim InputRes As String
            Dim FieldVal As String
            Dim FieldName As String
            Dim FieldCol As Integer

            ' F3 searches the current column. Example: typing AB* on column TECNICO gives SELECT *
            ' FROM CARTIGLIO_TABELLA_CAVI WHERE [CARTIGLIO_TABELLA_CAVI.TECNICO] Like 'AB%' ORDER
            ' BY TECNICO. The prompt comes first because the reload replaces the DataSet.
            If Not e.Alt And e.KeyCode = Keys.F3 Then   ' Tasto F3 
                Verifica_Modifiche_DataBASE()
                ' The current cell value becomes the InputBox default, so pressing Enter at once
                ' searches for that exact value.
                FieldVal = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                FieldName = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                FieldCol = C1TrueDBGrid1.Col
                InputRes = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf & _
                                        "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf & _
                                        "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, _
                                        "Pelrerio Info", FieldVal)

                ' '*' becomes '%', the LIKE wildcard the OLE DB provider expects, so a lone '*'
                ' matches every non-null value in the column and reorders by it.
                InputRes = Replace(InputRes, "*", "%")
                ' InputBox returns an empty string on Cancel, and in VB an empty string compares
                ' equal to Nothing, so both Cancel and an empty entry exit without reloading.
                If InputRes = Nothing Then Exit Sub
                ' Single quotes are doubled so the text stays inside the quoted SQL literal.
                InputRes = Replace(InputRes, "'", "''")
                Me.Cursor = Cursors.WaitCursor
                Dim selectSQL As String = "SELECT * FROM CARTIGLIO_TABELLA_CAVI WHERE [CARTIGLIO_TABELLA_CAVI." & _
                                       FieldName & "] Like '" & InputRes & "' ORDER BY " & FieldName

                '---------------------------------------------------------------------------------------------------------
                Load_DataBASE(selectSQL)
                '---------------------------------------------------------------------------------------------------------

                Update_DataBASE()

                ' The grid has new rows, so the ribbon is refreshed to the current cell of the
                ' reloaded data.
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If

            ' F4 searches every column with the same pattern joined by OR, and sorts by the
            ' current column. With columns A, B, C, current column B and input x*, it gives WHERE
            ' [CARTIGLIO_TABELLA_CAVI.A] LIKE 'x%' OR [CARTIGLIO_TABELLA_CAVI.B] LIKE 'x%' OR
            ' [CARTIGLIO_TABELLA_CAVI.C] LIKE 'x%' ORDER BY B.
            If Not e.Alt And e.KeyCode = Keys.F4 Then
                Verifica_Modifiche_DataBASE()

                FieldVal = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                FieldName = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                FieldCol = C1TrueDBGrid1.Col
                InputRes = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf & _
                                    "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf & _
                                    "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, _
                                    "Pelrerio Info", FieldVal)

                InputRes = Replace(InputRes, "*", "%")
                If InputRes = Nothing Then Exit Sub
                InputRes = Replace(InputRes, "'", "''")
                Dim selectSQL As String = "SELECT * FROM CARTIGLIO_TABELLA_CAVI "
                selectSQL &= "WHERE "

                ' Starts as Nothing; VB's & treats Nothing as empty text, so the first term needs
                ' no special case.
                Dim cmdString As String = Nothing
                For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                    ' The last column gets no trailing OR, so ORDER BY follows a complete
                    ' condition.
                    If i = C1TrueDBGrid1.Columns.Count - 1 Then
                        cmdString &= "[CARTIGLIO_TABELLA_CAVI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & InputRes & "' "
                    Else
                        cmdString &= "[CARTIGLIO_TABELLA_CAVI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & InputRes & "' " & _
                                     "OR "
                    End If
                Next i

                selectSQL &= cmdString & "ORDER BY " & FieldName

                '---------------------------------------------------------------------------------------------------------
                Load_DataBASE(selectSQL)
                '---------------------------------------------------------------------------------------------------------
                Update_DataBASE()

                Aggiorna_Dati_Griglia()
            End If

            If e.Shift And e.KeyCode = Keys.F1 Then ' Tasto Shift + F1
                ' The clipboard is cleared first, so copying a Null or empty cell leaves it empty
                ' rather than keeping the previous text.
                Clipboard.Clear()
                ' Convert.ToString turns a DBNull cell into an empty string, so the ToString call
                ' below runs only for a cell with text.
                If Convert.ToString(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then
                    Clipboard.SetText(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString)
                End If

            End If

            ' This block also matches Ctrl+F1, because it tests only Shift. Plain F1 writes the
            ' clipboard text with edit mode off; for Ctrl+F1 the next block then writes it again
            ' and leaves the cell in edit mode.
            If Not e.Shift And e.KeyCode = Keys.F1 Then ' Tasto F1
                C1TrueDBGrid1.EditActive = False
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If

            If Not e.Shift And e.Control And e.KeyCode = Keys.F1 Then ' Tasto Ctrl + F1
                C1TrueDBGrid1.EditActive = True
                C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim message As String
            message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Handled on KeyUp so that Row and Col already reflect the move when the ribbon is
            ' refreshed.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click
        ' The clipboard is cleared first, and SetText is skipped for empty text because it rejects
        ' an empty string; an empty cell therefore leaves the clipboard empty.
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    Private Sub SaveDBbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Same write path as Update_DataBASE; the only difference is that Save is disabled on
            ' success.
            BindingSource1.EndEdit()

            If Not IsNothing(BGA_dataset.GetChanges) Then
                ' Se ci sono modifiche pendenti nella TABELLA CAVI
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CARTIGLIO_TABELLA_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If

            ' Reached only when no exception occurred, so after a failed save the button stays
            ' enabled.
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub DeleteFilteredDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            Application.DoEvents()
            ' Button2 (No) is the default, so pressing Enter cancels the deletion.
            Dim Modify_result As DialogResult = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If Modify_result = Windows.Forms.DialogResult.Yes Then
                ' The upper bound is read once, when the loop starts. Each pass moves to the first
                ' visible row of the filtered view, deletes it and saves at once, so three
                ' filtered rows take three passes and each deletion reaches the database before
                ' the next.
                For i = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1
                    C1TrueDBGrid1.Row = 0
                    C1TrueDBGrid1.Delete()
                    ' Going through the Save handler also disables the Save button after each
                    ' write.
                    Call SaveDBbutton_Click(sender, e)
                Next i
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default

                MsgBox("All data filtered deleted ... ", vbInformation, "Zaldenix Info")
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' The navigator only marks the row deleted in the DataSet; enabling Save lets the user
        ' write the deletion.
        SaveDBbutton.Enabled = True
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        With C1TrueDBGrid1.PrintInfo
            ' A bold copy of the current page-header font, with the same name and size.
            Dim ft As Font = New Font(.PageHeaderStyle.Font.Name, .PageHeaderStyle.Font.Size, FontStyle.Bold)
            .PageHeaderStyle.Font = ft
            .PageHeader = "Project - REVISION db Table of cable"
            .RepeatColumnHeaders = True
            ' \p is replaced by the page number when the grid prints the footer.
            .PageFooter = "Page: \p"
            .UseGridColors = False
            .PageSettings.Landscape = True
            ' PaperSize takes hundredths of an inch, so this page is 11.7 by 16.55 inches, the A3
            ' size, printed landscape.
            .PageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A3", 1170, 1655)
            .PrintPreview()
        End With
    End Sub

    ''' <summary>
    ''' Fills defaults into the current row, expecting it to be the row the navigator has just
    ''' added. The values come from the project settings. The date is written as short-date text of the current culture,
    ''' unlike the month-first literal used when duplicating.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BindingNavigatorAddNewItem.MouseUp

        Try
            Application.DoEvents()
            Dim Date_Data As DateTime = DateTime.Now
            Dim str_Date As String = Date_Data.ToString("d")


            ' Each column is looked up by name; if one is missing from the grid, the indexer
            ' throws, the remaining defaults are not set and the catch below reports the error.
            C1TrueDBGrid1.Columns("DESCRIZIONE").Value = "Rev.Description"
            C1TrueDBGrid1.Columns("DATA").Value = str_Date
            C1TrueDBGrid1.Columns("CLIENTE_1").Value = My.Settings.Project_Info_CUSTOMER
            C1TrueDBGrid1.Columns("CODICE_CLIENTE").Value = My.Settings.Project_Info_JOB
            C1TrueDBGrid1.Columns("TITOLO_1").Value = My.Settings.Project_Info_DESCRIPTION
            C1TrueDBGrid1.Columns("TECNICO").Value = My.Settings.Project_Info_REVAPPROVED
            C1TrueDBGrid1.Columns("RIFERIMENTO_CHECK").Value = My.Settings.Project_Info_REVCHECKED
            C1TrueDBGrid1.Columns("RIFERIMENTO_DATA").Value = My.Settings.Project_Info_DATE

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Dim Date_Data As DateTime = DateTime.Now
            ' Jet/Access date literals between # signs are read month-first, so the date is
            ' formatted with fixed MM/dd/yyyy digits in the invariant culture whatever the user's
            ' locale.
            Dim str_Date As String = Date_Data.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)

            Application.DoEvents()
            Dim Modify_result As DialogResult = MessageBox.Show("Do you want duplicate current Revision ?", "DalroZo Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If Modify_result = Windows.Forms.DialogResult.Yes Then
                ' Pending grid edits are saved first, so the copied rows include them.
                Call SaveDBbutton_Click(sender, e)
                ' Duplico la revisione
                Dim selectSQL As String = "INSERT INTO CARTIGLIO_TABELLA_CAVI ( " & _
                "REVISIONE, DESCRIZIONE, DATA, TECNICO, " & _
                "RIFERIMENTO_DATA, RIFERIMENTO_DISEGNO, RIFERIMENTO_CHECK, " & _
                "CLIENTE_1, CLIENTE_2, CODICE_CLIENTE, CODICE_DISEGNO, CODICE_EQUAL, " & _
                "OBTEINED_FROM, SUBSTITUITE_FOR, REPLACED_BY, REVISIONE_CORRENTE, NUMERO_PAGINA1, " & _
                "TITOLO_1, TITOLO_2, TITOLO_3, REPLACES, SCALE_DOC, FORMAT, SHEETS )" & _
                " " & _
                "Select " & _
                "'XX' As Espr1, CARTIGLIO_TABELLA_CAVI.DESCRIZIONE, " & _
                "#" & str_Date & "# As Espr2 , CARTIGLIO_TABELLA_CAVI.TECNICO, " & _
                "CARTIGLIO_TABELLA_CAVI.RIFERIMENTO_DATA, CARTIGLIO_TABELLA_CAVI.RIFERIMENTO_DISEGNO, CARTIGLIO_TABELLA_CAVI.RIFERIMENTO_CHECK, " & _
                "CARTIGLIO_TABELLA_CAVI.CLIENTE_1, CARTIGLIO_TABELLA_CAVI.CLIENTE_2, CARTIGLIO_TABELLA_CAVI.CODICE_CLIENTE, " & _
                "CARTIGLIO_TABELLA_CAVI.CODICE_DISEGNO, CARTIGLIO_TABELLA_CAVI.CODICE_EQUAL, CARTIGLIO_TABELLA_CAVI.OBTEINED_FROM, " & _
                "CARTIGLIO_TABELLA_CAVI.SUBSTITUITE_FOR, CARTIGLIO_TABELLA_CAVI.REPLACED_BY, CARTIGLIO_TABELLA_CAVI.REVISIONE_CORRENTE, " & _
                "CARTIGLIO_TABELLA_CAVI.NUMERO_PAGINA1, CARTIGLIO_TABELLA_CAVI.TITOLO_1, CARTIGLIO_TABELLA_CAVI.TITOLO_2, " & _
                "CARTIGLIO_TABELLA_CAVI.TITOLO_3, CARTIGLIO_TABELLA_CAVI.REPLACES, CARTIGLIO_TABELLA_CAVI.SCALE_DOC, " & _
                "CARTIGLIO_TABELLA_CAVI.FORMAT, CARTIGLIO_TABELLA_CAVI.SHEETS" & _
                " " & _
                "From CARTIGLIO_TABELLA_CAVI " & _
                "Where (((CARTIGLIO_TABELLA_CAVI.REVISIONE) = ?));"

                Using BGA_connection100 As New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    BGA_connection100.Open()
                    Using cmd As New OleDbCommand(selectSQL, BGA_connection100)
                        ' OleDb uses positional ? placeholders; the parameter name is ignored and
                        ' this single value fills the one ? in the WHERE clause.
                        cmd.Parameters.AddWithValue("@REVISIONE", C1TrueDBGrid1.Columns("REVISIONE").Value.ToString)
                        Dim rowsAffected As Integer = cmd.ExecuteNonQuery()
                        BGA_connection100.Close()
                    End Using
                End Using
                ' Reloading through View All clears the column filters and shows the new rows
                ' along with the originals.
                ViewAllToolStripMenuItem_Click(sender, e)
                MsgBox("Duplicate revision successfully ... ", vbInformation, "DalroZo Info")
                SaveDBbutton.Enabled = False
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub PRJ_Revisione_CAVIevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            '------------------------------------------------------------------------------------------------------
            C1TrueDBGrid1.DataSource = BindingSource1
            '------------------------------------------------------------------------------------------------------
            ' Settaggio parametri stampa Griglia
            '-----------------------------------------------------------------------------------------------------
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_REV_CAV.Grd-01.xml")
            ' The layout loaded from the XML file above is the one FormClosed writes back when
            ' zoom is 100%.
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The preview window is the screen size divided by 1.25, that is 80%: a 1920 by 1080
            ' screen gives 1536 by 864.
            C1TrueDBGrid1.PreviewInfo.Size = New Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            ' The initial load uses the same query as View All, so both show the whole table
            ' ordered by ID.
            Dim selectSQL As String = "Select * From CARTIGLIO_TABELLA_CAVI ORDER BY ID"
            '---------------------------------------------------------------------------------------------------------
            Call Load_DataBASE(selectSQL)
            '---------------------------------------------------------------------------------------------------------
            Call Aggiorna_Dati_Griglia()
            '---------------------------------------------------------------------------------------------------------
            ' Posizionamento e ridimension della Form attiva ....
            '---------------------------------------------------------------------------------------------------------
            Dim OKForm_Width As Integer = Me.Size.Width
            ' The size is read while the form is still docked and set again after undocking, so
            ' the form keeps the size it had before Dock was cleared.
            Dim OKForm_Height As Integer = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New System.Drawing.Size(OKForm_Width, OKForm_Height)
            ' Places the form at the top-left corner of its container.
            Me.Location = New System.Drawing.Point(0, 0)

            Dim OKScreen_Width As Integer = SystemInformation.PrimaryMonitorSize.Width
            Dim inch As Integer
            inch = OKScreen_Width * 15 / 567 / 2.54
            '----------------------------------------------------
            DimW.Visible = False
            DimH.Visible = False
            '---------------------------------------------------------------------------------------------------------------------
            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            '--------------------
            For Each column As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns

                ' The baseline must be read after LoadLayout, the data load and the visual style,
                ' because these set the column widths and fonts BGA_Zoom scales from. If an
                ' earlier step throws, the lists stay empty and zooming later reports an index
                ' error.
                BGA_Zoom_colWidths.Add(CSng(column.Width))

            Next
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles.Item("Normal").Font.Size
            '---------------------------------------------------------------------------------------------------------------------
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub PRJ_Revisione_CAVIevo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Dim i As Integer
            ' Asks to save before the layout and REVISIONE are read, so the value published below
            ' reflects any edits just saved.
            Call Verifica_Modifiche_DataBASE()
            For i = 0 To Application.OpenForms.Count - 1


                If Application.OpenForms(i).Name.ToString = "MDIParent1" Then
                End If
            Next i

            If Zoom100.Checked = True Then
                ' Saved only at 100% zoom, so the widths and fonts stored are the unscaled ones
                ' the next Load reads as its baseline.
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_REV_CAV.Grd-01.xml")
            End If
            '----------------------------------------------------
            If (C1TrueDBGrid1.Splits(0).Rows.Count - 1) <> -1 Then
                ' Moves to the last row in the binding's current order, by ID after a View All or
                ' by the searched column after F3/F4, and publishes that row's REVISIONE to the
                ' parent's status label and to My.Settings.REV_tc.
                BindingSource1.MoveLast()
                CType(MdiParent, MDIParent1).ToolStripStatusLabel6.Text = C1TrueDBGrid1.Columns("REVISIONE").Value.ToString
                ' =============================================================================================================
                ' ========================== Modifica 27/05/2020 All''ultima revisione impostata =========================================
                ' =============================================================================================================
                My.Settings.REV_tc = C1TrueDBGrid1.Columns("REVISIONE").Value.ToString

            Else
                ' With no rows, the status label shows ** and the stored revision is cleared.
                MDIParent1.ToolStripStatusLabel6.Text = "**"
                My.Settings.REV_tc = Nothing
                ' =============================================================================================================
                ' ========================== Modifica 27/05/2020 All'ultima revisione impostata =========================================
                ' =============================================================================================================
            End If
            ' The form is hidden once the revision and layout have been written.
            Me.Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim Message As String
            Message = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

End Class
