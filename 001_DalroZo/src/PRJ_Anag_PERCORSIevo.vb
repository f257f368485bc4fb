' Edits the ANAGRAFICA_PERCORSI table in a C1TrueDBGrid bound through BindingSource1, using OleDb.
' Load_DataBASE runs a SELECT into a new DataSet, adapter and command builder, which the form
' keeps in fields. Grid edits stay in that DataSet until SaveDBbutton, Update_DataBASE or a
' confirmed Verifica_Modifiche_DataBASE writes them back through the same adapter. Every reload
' (form load, View All, F3/F4 search) replaces the DataSet, so callers offer to save first. The
' zoom menu rescales the grid from baseline sizes taken once in the Load handler, and the 100%
' layout is written to an XML file on close and read back on the next load.
Imports C1.Win.C1TrueDBGrid
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Public Class PRJ_Anag_PERCORSIevo

    ' FORM TABLE definitions
    Dim TORMEDOR_connection As OleDb.OleDbConnection
    ''' <summary>
    ''' Built from the last query's SELECT text; the command builder kept alongside it derives the
    ''' INSERT, UPDATE and DELETE statements that Update sends, so saves always target the table of
    ''' the most recent load.
    ''' </summary>
    Dim TORMEDOR_dataadapter As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Holds one table named ANAGRAFICA_PERCORSI and is replaced on each successful Load_DataBASE,
    ''' so any changes not yet written are dropped at that point.
    ''' </summary>
    Dim TORMEDOR_dataset As DataSet
    Dim TORMEDOR_builder As System.Data.OleDb.OleDbCommandBuilder
    ' DB2 BACK-UP definitions
    Dim TORMEDOR_connection_db2 As OleDb.OleDbConnection
    Dim TORMEDOR_dataadapter_db2 As OleDb.OleDbDataAdapter
    Dim TORMEDOR_dataset_db2 As DataSet
    Dim TORMEDOR_builder_db2 As System.Data.OleDb.OleDbCommandBuilder

    ' *** 
    Dim QRY_STRING_Order As String = Nothing ' Ricerca per parametri
    ' *** DEFINIZIONI di ZOOM GRIGLIA
    Private TORMEDOR_Zoom_rowHeight As Integer
    ''' <summary>
    ''' Zoom baselines: TORMEDOR_Zoom multiplies these stored values, never the grid's current ones,
    ''' so zoom steps do not compound. Example: a baseline row height of 20 gives 30 at 150%, then
    ''' 10 (not 15) at 50%.
    ''' </summary>
    Private TORMEDOR_Zoom_recSelWidth As Integer
    Private TORMEDOR_Zoom_fontSize As Single
    ''' <summary>
    ''' One Single per display column of split 0, added in DisplayColumns order; TORMEDOR_Zoom reads
    ''' it by the same index, so its length must match the column count.
    ''' </summary>
    Private TORMEDOR_Zoom_colWidths As New ArrayList()

    ''' <summary>
    ''' Runs any SELECT given by the caller. On success it rebinds BindingSource1 and the grid to
    ''' the new table. On failure it shows the error with the form and method name, copies that
    ''' message to the clipboard, and leaves the earlier data bound.
    ''' </summary>
    Public Sub Load_DataBASE(QRY_STRING As String)
        Dim sql As String
        Try
            ' The query is recorded before it runs, so a query that fails is still stored in
            ' TORMEDOR_LastQRY.
            My.Settings.TORMEDOR_LastQRY = QRY_STRING
            sql = QRY_STRING
            ' FORM TABLE definitions
            TORMEDOR_connection = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection.Open()

            Dim newDataset As New DataSet
            Dim newAdapter As New OleDb.OleDbDataAdapter(sql, TORMEDOR_connection)
            ' The builder attaches itself to the adapter and supplies its write commands; as with
            ' any OleDbCommandBuilder, it needs a primary key or unique column in the SELECT to
            ' build UPDATE and DELETE statements.
            Dim newBuilder As New System.Data.OleDb.OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "ANAGRAFICA_PERCORSI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            TORMEDOR_dataset = newDataset
            TORMEDOR_dataadapter = newAdapter
            TORMEDOR_builder = newBuilder
            ' Binding through BindingSource1 means BindingSource1.EndEdit in the save paths pushes
            ' a cell still being edited into the DataSet before GetChanges is checked.
            BindingSource1.DataSource = TORMEDOR_dataset
            BindingSource1.DataMember = "ANAGRAFICA_PERCORSI"

            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_PERCORSI")
            ' The connection is closed once the data is read; a later adapter Update opens a
            ' closed connection itself and closes it again afterwards.
            TORMEDOR_connection.Close()
        Catch ex As Exception
            ' If the connection constructor throws, the field still holds the previous connection
            ' object; calling Close on it again does not throw.
            If TORMEDOR_connection IsNot Nothing Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            ' Reading the current stack frame puts the name of the failing method into the
            ' message, so the clipboard text identifies where the error occurred.
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the status controls from the grid's current cell. Row and Col are zero-based, so
    ''' they are shown plus one; for example Row 0, Col 2 appears as "Row 1" and "Col 3".
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            ' This text is also what RibbonButton1_Click copies to the clipboard.
            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Saves without asking. Adapter Update runs only when GetChanges returns a change set, because
    ''' GetChanges returns Nothing when no row is added, modified or deleted.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Fine editing corrente
            BindingSource1.EndEdit()
            'Update -- Write the data set back to the database 
            If Not IsNothing(TORMEDOR_dataset.GetChanges) Then
                ' Saved rows are marked Unchanged, so the next GetChanges no longer returns them
                ' and a later save prompt does not ask about them again.
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "ANAGRAFICA_PERCORSI")
                TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Same save as Update_DataBASE, but it asks the user first. If the user answers No, the
    ''' changes stay in the DataSet only until the next Load_DataBASE replaces it. Every reload path
    ''' and FormClosed call this first.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()
            ' Fine editing corrente
            BindingSource1.EndEdit()
            'Update -- Write the data set back to the database 
            If Not IsNothing(TORMEDOR_dataset.GetChanges) Then
                ' Button1 (Yes) is the default, so pressing Enter saves.
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                    TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "ANAGRAFICA_PERCORSI")
                    TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ' *** EVENTO ORC_Comuni FORM CLOSED
    ' *******************************************************************************
    Private Sub BasiCOD_Comuni_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim MM As Integer
        Try
            ' Verify to save DB changes
            Verifica_Modifiche_DataBASE()

            For MM = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(MM).Name.ToString = "MDIParent1" Then
                End If
            Next MM

            ' The layout file is read back in the Load handler and becomes the zoom baseline.
            ' Writing it only while 100% is checked stops scaled widths and fonts from becoming
            ' the new baseline. If another zoom level is active, the file on disk is left
            ' unchanged.
            If Zoom100.Checked = True Then C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_PER.Grd-01.xml")
            Me.Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ' *** LOAD FORM
    ' ***********************************************************************************
    Private Sub BasiCOD_Comuni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sql As String
        Dim WW, HH As Integer
        Try
            ' If any step below throws, the catch skips every later step, including the data load
            ' and the capture of the zoom baselines.
            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            ' Carico dati del DB
            C1TrueDBGrid1.DataSource = BindingSource1
            ' Reads the same file that FormClosed writes, so the column widths and styles saved at
            ' 100% come back here.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_PER.Grd-01.xml")
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The print preview window is set to 80% of the screen in each direction (divided by
            ' 1.25); for example, a 1920x1080 screen gives 1536x864.
            C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(CInt(My.Computer.Screen.Bounds.Width / 1.25), CInt(My.Computer.Screen.Bounds.Height / 1.25))
            ' The initial view is the whole table ordered by ID; View All reloads with this same
            ' query.
            sql = "Select * From ANAGRAFICA_PERCORSI ORDER BY ID"
            Load_DataBASE(sql)
            Aggiorna_Dati_Griglia()

            ' The current size is read before undocking and applied again afterwards, so the form
            ' keeps its size and is placed at the top-left corner.
            WW = Me.Size.Width
            HH = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New System.Drawing.Size(WW, HH)
            Me.Location = New Point(0, 0)

            Dim hr = CInt(SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54)
            DimW.Visible = False
            DimH.Visible = False
            ' The visual style comes from user settings, not from the layout file loaded above.
            C1TrueDBGrid1.VisualStyle = My.Settings.TORMEDOR_VisualStyle

            ' *** DEFINISCE DIMENSIONI GRIGLIE ZOOM
            For Each col As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                TORMEDOR_Zoom_colWidths.Add(CSng(col.Width))
            Next
            TORMEDOR_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            TORMEDOR_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' Only the size of the Normal style font is kept as a baseline; other grid styles are
            ' not scaled by zoom.
            TORMEDOR_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            ' *** IMPOSTA STATUS BAR
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub


    ' *** Imposta livello ZOOM della TABELLA
    ' ************************************************************************
    Private Sub TORMEDOR_Zoom(ByVal pcnt As Single)
        ' Applies one zoom factor to row height, record selector width, Normal font size and every
        ' column width, always starting from the stored baselines.
        Try
            ' The result is assigned to an Integer property and rounded; for example, a baseline
            ' of 21 at 0.7 gives 14.7, which becomes 15.
            C1TrueDBGrid1.RowHeight = TORMEDOR_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = TORMEDOR_Zoom_recSelWidth * pcnt
            ' A new Font is built because a Font's size cannot be changed; only the family and the
            ' scaled size are passed to it.
            C1TrueDBGrid1.Styles("Normal").Font = New Drawing.Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, TORMEDOR_Zoom_fontSize * pcnt)
            For ii = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' If the grid has more display columns than baselines were stored for, the index
                ' goes past the list and the catch below reports the error.
                C1TrueDBGrid1.Splits(0).DisplayColumns(ii).Width = CSng(TORMEDOR_Zoom_colWidths(ii)) * pcnt
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Each zoom item clears the other eight and checks itself, so exactly one level is shown as
    ''' active, then applies its factor. Errors in these handlers show only the exception message,
    ''' without the method name.
    ''' </summary>
    Private Sub Zoom50_Click(sender As Object, e As EventArgs) Handles Zoom50.Click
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
            TORMEDOR_Zoom(0.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub
    Private Sub Zoom60_Click(sender As Object, e As EventArgs) Handles Zoom60.Click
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
            TORMEDOR_Zoom(0.6)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub
    Private Sub Zoom70_Click(sender As Object, e As EventArgs) Handles Zoom70.Click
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
            TORMEDOR_Zoom(0.7)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Zoom80_Click(sender As Object, e As EventArgs) Handles Zoom80.Click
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
            TORMEDOR_Zoom(0.8)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Zoom90_Click(sender As Object, e As EventArgs) Handles Zoom90.Click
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
            TORMEDOR_Zoom(0.9)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Factor 1.0 restores the baselines exactly, and having this item checked is what lets
    ''' FormClosed save the layout.
    ''' </summary>
    Private Sub Zoom100_Click(sender As Object, e As EventArgs) Handles Zoom100.Click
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
            TORMEDOR_Zoom(1.0)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Zoom120_Click(sender As Object, e As EventArgs) Handles Zoom120.Click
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
            TORMEDOR_Zoom(1.2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Zoom150_Click(sender As Object, e As EventArgs) Handles Zoom150.Click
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
            TORMEDOR_Zoom(1.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Zoom200_Click(sender As Object, e As EventArgs) Handles Zoom200.Click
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
            ' 200% doubles every baseline; for example, a 100-pixel column becomes 200 and a
            ' 9-point font becomes 18.
            TORMEDOR_Zoom(2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save, clears any filter-bar criteria, reloads the full table ordered by ID, and
    ''' resets the two status labels.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click
        Dim sql As String
        Try
            Application.DoEvents()
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor
            For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                ' Criteria are cleared on every column before the reload, so the grid does not
                ' filter the freshly loaded rows again.
                C1TrueDBGrid1.Columns(i).FilterText = ""
                C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next
            sql = "Select * From ANAGRAFICA_PERCORSI ORDER BY ID"
            Load_DataBASE(sql)
            RibbonLabel4.Text = "null"
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles dropdown filters with multi-select on every column together. The check mark changes
    ''' only after the loop, so if any column throws, the menu keeps showing the old state.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim attivo As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                If attivo Then
                    C1TrueDBGrid1.Columns(i).FilterDropdown = True
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(i).FilterDropdown = False
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = False
                End If
            Next
            ColumnFilterToolStripMenuItem.Checked = attivo
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            ' Uses the grid's own export over its current rows, so it includes only what the last
            ' query loaded.
            C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            ' Close raises FormClosed, which offers to save and may write the layout file.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Fires as a cell edit is committed to its column, so the save button becomes available after
    ''' any change in the grid.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' F3 searches the current column and F4 searches every column. Both build a LIKE query from
    ''' the user's text and reload the grid with it, after first offering to save.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Dim strng As String = Nothing
        Dim findstring, colname As String
        Dim lngPosit As Integer
        Dim SQLQry As String
        Try
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                ' Verify to save DB changes
                Verifica_Modifiche_DataBASE()

                ' The input box is pre-filled with the current cell's value, so clicking OK
                ' without editing finds rows whose field equals that value exactly.
                findstring = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                colname = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                lngPosit = C1TrueDBGrid1.Col
                strng = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf &
                                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf &
                                "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", findstring)
                ' '*' becomes the SQL LIKE wildcard '%'; "Ro*" becomes "Ro%", and a single "*"
                ' becomes "%", which matches every non-null value and so in effect reorders the
                ' table by this column.
                strng = Replace(strng, "*", "%")
                ' Cancel returns an empty string, so the search stops here without reloading.
                If strng = vbNullString Then Exit Sub
                ' Single quotes are doubled so the text stays inside the SQL literal; O'Hara
                ' becomes O''Hara.
                strng = Replace(strng, "'", "''")
                ' START
                Me.Cursor = Cursors.WaitCursor
                ' Example with a column named NOME and input "Ro*": SELECT * FROM
                ' ANAGRAFICA_PERCORSI WHERE [ANAGRAFICA_PERCORSI.NOME] Like 'Ro%' ORDER BY NOME.
                SQLQry = "SELECT * FROM ANAGRAFICA_PERCORSI WHERE [ANAGRAFICA_PERCORSI." & colname & "] Like '" & strng & "' ORDER BY " & colname
                Load_DataBASE(SQLQry)
                Update_DataBASE()
                ' Refreshes the status controls for the first cell of the new result.
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If

            ' ricerca IN TUTTE LE COLONNE 
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                ' Verify to save DB changes
                Verifica_Modifiche_DataBASE()

                findstring = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                colname = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                lngPosit = C1TrueDBGrid1.Col
                strng = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf &
                                 "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf &
                                 "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", findstring)
                strng = Replace(strng, "*", "%")
                If strng = vbNullString Then Exit Sub
                strng = Replace(strng, "'", "''")
                ' START
                SQLQry = "SELECT * FROM ANAGRAFICA_PERCORSI "
                SQLQry = SQLQry & "WHERE "

                Dim pippo As String = Nothing
                ' Builds one LIKE condition per grid column joined by OR, leaving the OR off the
                ' last one. With three columns A, B, C and text x it gives:
                ' [ANAGRAFICA_PERCORSI.A] LIKE 'x' OR ... [ANAGRAFICA_PERCORSI.C] LIKE 'x'.
                For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                    If i = C1TrueDBGrid1.Columns.Count - 1 Then
                        pippo = pippo & "[ANAGRAFICA_PERCORSI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & strng & "' "
                    Else
                        pippo = pippo & "[ANAGRAFICA_PERCORSI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & strng & "' OR "
                    End If
                Next i
                ' The results are still ordered by the column that was current when F4 was
                ' pressed.
                SQLQry = SQLQry & pippo & "ORDER BY " & colname
                Load_DataBASE(SQLQry)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Runs on KeyUp, after the grid has already moved the current cell, so the status
            ' shows the new position.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            ' A click can change the current cell, so the status is refreshed after every click on
            ' the grid.
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        ' The clipboard is cleared even when there is no text to copy, so it ends up empty in that
        ' case.
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Same save path as Update_DataBASE, but it also disables the button afterwards, even when
    ''' there were no pending changes.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Fine editing corrente
            BindingSource1.EndEdit()
            'Update -- Write the data set back to the database 
            If Not IsNothing(TORMEDOR_dataset.GetChanges) Then
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "ANAGRAFICA_PERCORSI")
                TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
            End If
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Dim AA As DialogResult
        Try
            Application.DoEvents()
            ' Button2 (No) is the default, so pressing Enter does not delete anything.
            AA = MessageBox.Show("Do you want to delete all filtered data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            If AA = Windows.Forms.DialogResult.Yes Then
                ' The loop bounds are read once, so it runs once per row counted at the start; for
                ' example, 5 rows gives i from -1 to 3, five passes. Each pass deletes the first
                ' row and saves at once, so the deletions are written to the database one row at a
                ' time.
                For i = -1 To C1TrueDBGrid1.Splits(0).Rows.Count - 2
                    C1TrueDBGrid1.Row = 0
                    C1TrueDBGrid1.Delete()
                    SaveDBbutton_Click(sender, e)
                Next
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                ' Shown only when the user confirmed; both paths return the cursor to default.
                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim msg As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            MsgBox(msg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' The navigator's delete only removes the row from the bound data, so this enables the
        ' save button to write the deletion.
        SaveDBbutton.Enabled = True
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The table name is stored in settings before PRJ_Anag_REPORT is shown, so the value is in
        ' place by the time that form opens.
        My.Settings.Anag_CORRENTI = "PERCORSI"
        PRJ_Anag_REPORT.Show()
    End Sub


End Class
