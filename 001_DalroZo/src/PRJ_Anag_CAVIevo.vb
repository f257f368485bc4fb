' Loads the ANAGRAFICA_CAVI table over OleDb into a DataSet, binds it through BindingSource1 to
' the grid, and lets the user browse, filter, search, zoom, edit, delete, export and save rows.
' Load_DataBASE is the single place that replaces the dataset, adapter and command builder, and
' every save path writes through whatever those fields hold from the latest successful load.
' Searches and "view all" call Verifica_Modifiche_DataBASE before reloading because a reload swaps
' in a fresh dataset and drops unsaved edits. Zooming scales baseline sizes captured once during
' form load. A further command fills four WP_ columns per row from a second database keyed on
' CODICE_CAVO.
Imports System.Data.OleDb
Public Class PRJ_Anag_CAVIevo

    ''' <summary>
    ''' Replaced on each load, opened only for the Fill and closed afterwards. Later Update calls
    ''' use it while it is closed; a data adapter opens a closed connection for the call and closes
    ''' it again.
    ''' </summary>
    Dim BGA_connection As OleDbConnection
    ''' <summary>
    ''' Adapter from the latest successful load; its SELECT decides which table and columns Update
    ''' writes back and is what the command builder derives its commands from.
    ''' </summary>
    Dim BGA_dataadapter As OleDbDataAdapter
    Dim BGA_dataset As DataSet
    ''' <summary>
    ''' Generates INSERT, UPDATE and DELETE commands from the adapter's SELECT; the builder can only
    ''' produce update and delete commands when that SELECT returns a primary key or unique column.
    ''' </summary>
    Dim BGA_builder As OleDbCommandBuilder

    Dim BGA_connection_db2 As OleDbConnection
    Dim BGA_dataadapter_db2 As OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDbCommandBuilder

    Dim QRY_STRING_Order As String = Nothing

    ''' <summary>
    ''' Baseline row height captured in the Load handler. BGA_Zoom always multiplies the baselines
    ''' rather than the current sizes, so zooms do not compound: with a baseline of 20, choosing 150
    ''' gives 30 and then 50 gives 10, not 15.
    ''' </summary>
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' One Single width per display column of split 0, in display order, captured once at load;
    ''' BGA_Zoom reads it by the same position, so the column count must not grow after load.
    ''' </summary>
    Dim BGA_Zoom_colWidths As New ArrayList()
    ''' <summary>
    ''' Runs the given SQL into a new DataSet under the table name "ANAGRAFICA_CAVI" and rebinds the
    ''' grid to it. Search, view-all and form load all come here, so the SELECT passed in decides
    ''' both what is shown and what later saves can write. On any exception the message is shown and
    ''' the fields keep the previous load.
    ''' </summary>
    Sub Load_DataBASE(ByVal QRY_STRING As String)

        Try
            ' The query is remembered in settings before it runs, so a query that then fails is
            ' still the one recorded.
            My.Settings.BGA_LastQRY = QRY_STRING

            Dim SQLstring As String = QRY_STRING

            Me.BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            Me.BGA_connection.Open()
            Dim newDataset As New DataSet()
            Dim newAdapter As New OleDb.OleDbDataAdapter(SQLstring, Me.BGA_connection)
            ' Attaching the builder to this adapter makes its generated commands follow this
            ' SELECT, including a filtered WHERE clause.
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)

            newAdapter.Fill(newDataset, "ANAGRAFICA_CAVI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            Me.BGA_dataset = newDataset
            Me.BGA_dataadapter = newAdapter
            Me.BGA_builder = newBuilder
            ' DataMember and the SetDataBinding member name must match the table name given to
            ' Fill, or the grid binds to no table.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "ANAGRAFICA_CAVI"
            Me.C1TrueDBGrid1.DataSource = BindingSource1
            Me.C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_CAVI", True)

            ' Closing here leaves the data in memory and disconnected; edits stay local until a
            ' save path calls Update.
            BGA_connection.Close()

        Catch ex As Exception
            ' Close on a connection that is already closed or never opened does nothing, so this
            ' is harmless when the failure came from Open itself.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame created without arguments describes the current method, so sf.Name puts
            ' the name of the method whose catch runs into the message; each handler below repeats
            ' this pattern.
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf +
           "(" + Me.Name + " - " + sf.Name + ")"

            MsgBox(errore, vbCritical, "DalroZo error information ...")
            ' The same text is copied to the clipboard so the user can paste the error elsewhere.
            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try

    End Sub
    ''' <summary>
    ''' Mirrors the current cell into the ribbon: its text on RibbonButton1 and its 1-based position
    ''' on the two labels. For example Row 0, Col 2 shows "Row 1" and "Col 3". Called after loads,
    ''' clicks and navigation keys.
    ''' </summary>
    Sub Aggiorna_Dati_Griglia()

        Try

            ' RibbonButton1_Click later copies this text, so the button acts as "copy current
            ' cell".
            Me.RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            Me.RibbonLabel1.Text = "Row " & CStr(C1TrueDBGrid1.Row + 1)
            Me.RibbonLabel2.Text = "Col " & CStr(C1TrueDBGrid1.Col + 1)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf +
           "(" + Me.Name + " - " + sf.Name + ")"

            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try

    End Sub
    ''' <summary>
    ''' Writes pending dataset changes back through the adapter of the latest load, without asking.
    ''' </summary>
    Sub Update_DataBASE()
        Try

            Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' EndEdit pushes the row still being edited into the DataTable; without it GetChanges
            ' would miss the cell the user is typing in.
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row is added, modified or deleted, so the
            ' database is contacted only when there is something to write.
            If Not IsNothing(Me.BGA_dataset.GetChanges()) Then
                ' With this set, each row written successfully is marked Unchanged, so a later
                ' GetChanges no longer returns it and it is not written twice.
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(Me.BGA_dataset, "ANAGRAFICA_CAVI")

                ' Assigning UpdateCommand here affects only later Update calls; the Update just
                ' above already took its commands from the builder.
                Me.BGA_dataadapter.UpdateCommand = Me.BGA_builder.GetUpdateCommand
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf +
           "(" + Me.Name + " - " + sf.Name + ")"

            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try

    End Sub
    ''' <summary>
    ''' Offers to save when the dataset has pending changes and saves only on Yes. On No the changes
    ''' stay in the current dataset, and the next Load_DataBASE discards them by replacing that
    ''' dataset. Yes is the default button.
    ''' </summary>
    Sub Verifica_Modifiche_DataBASE()
        Try

            Windows.Forms.Application.DoEvents()
            BindingSource1.EndEdit()

            ' Without pending changes the user is not asked at all.
            If IsNothing(Me.BGA_dataset.GetChanges()) Then Exit Sub

            Dim result As DialogResult = MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo,
MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(Me.BGA_dataset, "ANAGRAFICA_CAVI")
                Me.BGA_dataadapter.UpdateCommand = Me.BGA_builder.GetUpdateCommand
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf +
           "(" + Me.Name + " - " + sf.Name + ")"

            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errore)

        End Try

    End Sub

    ''' <summary>
    ''' On close, offers to save pending changes, then stores the grid layout only when the zoom is
    ''' at 100. The Load handler reads that same file and takes its widths as the zoom baseline, so
    ''' saving at any other zoom would make the scaled sizes the next baseline. VB names are
    ''' case-insensitive, so ZOOM100 is the Zoom100 menu item.
    ''' </summary>
    Private Sub BasiCOD_Comuni_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            Call Verifica_Modifiche_DataBASE()

            For i As Integer = 0 To Application.OpenForms.Count - 1
                If (Application.OpenForms(i).Name.ToString() = "MDIParent1") Then
                End If
            Next i
            If ZOOM100.Checked Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath + "\Cevo.PRJ_ANA_CAV.Grd-01.xml")
            End If
            Me.Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)

        End Try
    End Sub

    ''' <summary>
    ''' Sets up the form in a fixed order: layout file, data, visual style, then the zoom baselines.
    ''' The baselines are read last so they reflect the widths from the saved layout and the bound
    ''' columns.
    ''' </summary>
    Private Sub BasiCOD_Comuni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            C1TrueDBGrid1.DataSource = BindingSource1
            ' The same path that FormClosed saves to, so column widths and layout persist between
            ' sessions.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath + "\Cevo.PRJ_ANA_CAV.Grd-01.xml")
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The print preview is sized to 80% of the screen (1/1.25); a 1920×1080 screen gives
            ' 1536×864.
            C1TrueDBGrid1.PreviewInfo.Size = New Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            Dim SQLstring = "Select * From ANAGRAFICA_CAVI ORDER BY ID"
            Call Load_DataBASE(SQLstring)
            Call Aggiorna_Dati_Griglia()

            ' The size is taken before Dock is set to None and applied again afterwards, so the
            ' form keeps its size once docking is off.
            Dim W = Size.Width
            Dim H = Size.Height

            C1TrueDBGrid1.VisualStyle = (CInt(My.Settings.BGA_VisualStyle))

            Me.Dock = DockStyle.None
            Me.Size = New Size(W, H)
            Me.Location = New System.Drawing.Point(0, 0)
            Dim aaW As Integer = (CInt(SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54))
            DimW.Visible = False
            DimH.Visible = False

            C1TrueDBGrid1.VisualStyle = (CInt(My.Settings.BGA_VisualStyle))

            'Preserve Original Zoom.
            For Each disp As C1.Win.C1TrueDBGrid.C1DisplayColumn In Me.C1TrueDBGrid1.Splits(0).DisplayColumns
                ' Widths are stored as Single so BGA_Zoom multiplies before rounding once, instead
                ' of rounding an already rounded width.
                BGA_Zoom_colWidths.Add(CSng(disp.Width))
            Next

            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' The font size is kept separately because BGA_Zoom replaces the Normal style's Font
            ' object on every zoom.
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            ' The progress bar and labels stay hidden until the upgrade command or the filter
            ' display shows them.
            RibbonProgressBar1.Visible = False
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a scale factor to row height, record selector width, font size and every column
    ''' width, each computed from the load-time baseline. CInt rounds to nearest, with halves going
    ''' to the even number: a baseline width of 75 at 0.5 gives 37.5, stored as 38. A factor of 1.0
    ''' restores the baseline exactly.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As System.Single)
        Try


            C1TrueDBGrid1.RowHeight = CInt(BGA_Zoom_rowHeight * pcnt)
            C1TrueDBGrid1.RecordSelectorWidth = CInt(BGA_Zoom_recSelWidth * pcnt)
            ' The new font keeps the current family and scales the baseline size; 9 pt at 2.0
            ' becomes 18 pt.
            C1TrueDBGrid1.Styles("Normal").Font = New System.Drawing.Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)

            ' Loops over the current columns and indexes the baseline list by position; a column
            ' beyond the captured count makes the index throw, and the catch below reports it.
            For i As Integer = 0 To Me.C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CInt(CSng(BGA_Zoom_colWidths(i)) * pcnt)
            Next

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Each zoom handler checks its own menu item and unchecks all the others, so exactly one is
    ''' checked; FormClosed relies on that state to decide whether to save the layout. These
    ''' handlers report errors with the bare message only.
    ''' </summary>
    Private Sub Zoom50_Click(sender As Object, e As EventArgs) Handles Zoom50.Click
        ' 0.5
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

            ' BGA_Zoom catches its own errors, so this catch sees only failures in the menu item
            ' updates.
            Me.BGA_Zoom(0.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom60_Click(sender As Object, e As EventArgs) Handles Zoom60.Click
        ' 0.6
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

            Me.BGA_Zoom(0.6)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom70_Click(sender As Object, e As EventArgs) Handles Zoom70.Click
        ' 0.7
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

            Me.BGA_Zoom(0.7)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom80_Click(sender As Object, e As EventArgs) Handles Zoom80.Click
        ' 0.8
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

            Me.BGA_Zoom(0.8)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom90_Click(sender As Object, e As EventArgs) Handles Zoom90.Click
        ' 0.9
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

            Me.BGA_Zoom(0.9)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Going back to 1.0 restores the baseline sizes and makes the layout eligible to be saved on
    ''' close again.
    ''' </summary>
    Private Sub Zoom100_Click(sender As Object, e As EventArgs) Handles Zoom100.Click
        ' 1.0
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

            Me.BGA_Zoom(1.0)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom120_Click(sender As Object, e As EventArgs) Handles Zoom120.Click
        ' 1.2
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

            Me.BGA_Zoom(1.2)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom150_Click(sender As Object, e As EventArgs) Handles Zoom150.Click
        ' 1.5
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

            Me.BGA_Zoom(1.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Zoom200_Click(sender As Object, e As EventArgs) Handles Zoom200.Click
        ' 2.0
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

            ' The largest factor; all sizes double, for example a row height of 20 becomes 40.
            Me.BGA_Zoom(2.0)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Offers to save, clears every column filter and reloads the whole table ordered by ID.
    ''' Exceptions raised in this handler show no message; Load_DataBASE reports its own errors.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try

            Windows.Forms.Application.DoEvents()
            Call Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor

            For I = 0 To C1TrueDBGrid1.Columns.Count - 1

                ' Both the filter text and the apply flag are cleared so no grid-side filter keeps
                ' hiding rows of the reloaded table.
                C1TrueDBGrid1.Columns(I).FilterText = ""
                C1TrueDBGrid1.Columns(I).FilterApplyText = False

            Next

            Dim SQLstring = "Select * From ANAGRAFICA_CAVI ORDER BY ID"
            Call Load_DataBASE(SQLstring)

            ' The filter status labels are reset and hidden, matching an unfiltered table.
            Me.RibbonLabel4.Text = "null"
            Me.RibbonLabel3.Visible = False
            Me.RibbonLabel4.Visible = False

            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the filter dropdowns on every column: the new state is the opposite of the menu
    ''' item's check mark, and the check mark is updated only after all columns are set.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim attivo As Boolean = Not ColumnFilterToolStripMenuItem.Checked

            For I = 0 To C1TrueDBGrid1.Columns.Count - 1
                If attivo Then
                    C1TrueDBGrid1.Columns(I).FilterDropdown = True
                    C1TrueDBGrid1.Columns(I).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(I).FilterDropdown = False
                    C1TrueDBGrid1.Columns(I).FilterMultiSelect = False
                End If
            Next
            ColumnFilterToolStripMenuItem.Checked = attivo
        Catch ex As Exception

            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try


            ' Hands exporting to the grid's own export routine, so the output follows the rows and
            ' columns the grid currently shows.
            C1TrueDBGrid1.ExportTo()

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try

            ' Closing raises FormClosed, which offers to save pending changes and saves the
            ' layout.
            Me.Close()

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Any committed cell edit enables the save button; SaveDBbutton_Click disables it again after
    ''' saving.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            Me.SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)

        End Try
    End Sub

    ''' <summary>
    ''' F3 searches the current column and F4 searches every column, each reloading the grid with a
    ''' LIKE query ordered by the current column. The current cell value is offered as the default
    ''' input, '*' becomes the SQL wildcard '%', and a lone '*' therefore matches every non-null
    ''' value and just re-sorts.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            Dim strRICERCA As String
            Dim strStringa As String
            Dim strCampo As String

            'Simple Query


            If e.Alt = False And e.KeyCode = Keys.F3 Then

                ' Asked first because Load_DataBASE replaces the dataset and would drop unsaved
                ' edits.
                Call Verifica_Modifiche_DataBASE()
                strStringa = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                strCampo = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim NumColonna As Integer = CInt(C1TrueDBGrid1.Col)

                strRICERCA = InputBox("Enter text to search for in the current field." & vbCrLf _
                & vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." _
                & vbCrLf _
                & vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." _
                & vbCrLf _
                & vbCrLf _
                , "Pelrerio Info" _
                , strStringa)

                ' '*' is mapped to '%', the LIKE wildcard for OleDb queries: "FG*" becomes "FG%".
                strRICERCA = Replace(strRICERCA, "*", "%")

                ' InputBox returns an empty string on Cancel, and in VB an empty string equals
                ' Nothing, so Cancel or an emptied box ends the search without reloading.
                If strRICERCA = Nothing Then
                    Exit Sub
                End If
                ' Single quotes are doubled so a value such as O'B stays inside the SQL string
                ' literal as O''B.
                strRICERCA = Replace(strRICERCA, "'", "''")
                Me.Cursor = Cursors.WaitCursor

                ' For column CODICE_CAVO and input "FG*" this builds: SELECT * FROM
                ' ANAGRAFICA_CAVI WHERE [ANAGRAFICA_CAVI.CODICE_CAVO] Like 'FG%' ORDER BY
                ' CODICE_CAVO.
                Dim SQLstring = "SELECT * FROM ANAGRAFICA_CAVI WHERE [" + "ANAGRAFICA_CAVI." & strCampo + "] Like '" & strRICERCA & "' ORDER BY " & strCampo

                Call Load_DataBASE(SQLstring)
                Call Update_DataBASE()
                ' The ribbon is refreshed because the reload moves the current cell.
                Call Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default

            End If


            ' The input handling matches F3, but the WHERE clause ORs one LIKE test per grid
            ' column, so a row matches when any column matches.
            If e.Alt = False And e.KeyCode = Keys.F4 Then

                Call Verifica_Modifiche_DataBASE()
                strStringa = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                strCampo = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim NumColonna As Integer = CInt(C1TrueDBGrid1.Col)


                strRICERCA = InputBox("Enter text to search for all in the fields of table current ." + vbCrLf _
                   & vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." _
                   & vbCrLf _
                   & vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." _
                   & vbCrLf _
                   & vbCrLf _
                   , "Pelrerio Info" _
                   , strStringa)

                strRICERCA = Replace(strRICERCA, "*", "%")

                If strRICERCA = Nothing Then
                    Exit Sub
                End If
                strRICERCA = Replace(strRICERCA, "'", "''")

                Dim SQLstring = "SELECT * FROM ANAGRAFICA_CAVI "
                SQLstring = SQLstring & "WHERE "

                ' Starts as Nothing; the & operator treats Nothing as an empty string, so the
                ' first concatenation needs no special case.
                Dim strCampi As String = Nothing

                For I = 0 To C1TrueDBGrid1.Columns.Count - 1

                    ' Every column but the last gets a trailing OR; with three columns the clause
                    ' reads "a LIKE 'x' OR b LIKE 'x' OR c LIKE 'x' ".
                    If I <> C1TrueDBGrid1.Columns.Count - 1 Then

                        strCampi = strCampi & "[" + "ANAGRAFICA_CAVI." & C1TrueDBGrid1.Columns(I).DataField.ToString + "] LIKE '" & strRICERCA & "' OR "
                    Else
                        'Last on columns.count - 1
                        strCampi = strCampi & "[" + "ANAGRAFICA_CAVI." & C1TrueDBGrid1.Columns(I).DataField.ToString + "] LIKE '" & strRICERCA & "' "
                    End If

                Next

                SQLstring = SQLstring & strCampi

                ' The result is still sorted by the column that was current when F4 was pressed.
                SQLstring = SQLstring & "ORDER BY " & strCampo


                Call Load_DataBASE(SQLstring)
                Call Update_DataBASE()
                Call Aggiorna_Dati_Griglia()

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Handled on KeyUp so the grid has already moved its current cell before the ribbon reads Row
    ''' and Col.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right _
         Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Call Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception

            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)

        End Try

    End Sub

    ''' <summary>
    ''' Clicks can change the current cell, so the ribbon is refreshed on each click.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Call Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the displayed cell text. The clipboard is always cleared, but SetText is skipped for
    ''' empty text because it throws on an empty string.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        If Me.RibbonButton1.Text <> "" Then Clipboard.SetText(Me.RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Same save logic as Update_DataBASE, and it then disables the button even when nothing needed
    ''' writing.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            BindingSource1.EndEdit()

            If Not IsNothing(Me.BGA_dataset.GetChanges()) Then
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(Me.BGA_dataset, "ANAGRAFICA_CAVI")

                Me.BGA_dataadapter.UpdateCommand = Me.BGA_builder.GetUpdateCommand
            End If

            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf +
           "(" + Me.Name + " - " + sf.Name + ")"

            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row the grid currently shows, after a confirmation that defaults to No. The
    ''' loop count is fixed from the row count at the start, and each pass deletes the top row, so 3
    ''' visible rows mean 3 passes, each removing row 0.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try

            Windows.Forms.Application.DoEvents()

            Dim answ = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo,
MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            Me.Cursor = Cursors.WaitCursor
            If answ = DialogResult.Yes Then
                For i = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1
                    C1TrueDBGrid1.Row = 0
                    C1TrueDBGrid1.Delete()
                    ' Each deletion is saved before the next, so an error part way through leaves
                    ' the earlier deletions already written.
                    Call SaveDBbutton_Click(sender, e)
                Next

                Call Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default

                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(errore, vbCritical, "DalroZo error information ...")

            Clipboard.Clear()
            Clipboard.SetText(errore)
        End Try
    End Sub

    ''' <summary>
    ''' A delete through the navigator only marks the row deleted in the dataset; enabling the
    ''' button lets the user write it.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        SaveDBbutton.Enabled = True

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The setting is written before the report form is shown; PRJ_Anag_REPORT is used through
        ' its VB default form instance.
        My.Settings.Anag_CORRENTI = "CAVI"

        PRJ_Anag_REPORT.Show()
    End Sub

    ''' <summary>
    ''' For each grid row, looks up its CODICE_CAVO in the database named by BGA_ANAG_strConn and
    ''' copies four WP_ fields from the first match by ID into the row. A lookup runs only when the
    ''' code differs from the previous row's, so rows sorted by code query once per distinct code.
    ''' No match writes Nothing into the four fields. Values go into the grid only; saving remains a
    ''' separate step.
    ''' </summary>
    Private Sub UpgradeDataFROMCEvoDbSystemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpgradeDataFROMCEvoDbSystemToolStripMenuItem.Click
        Try

            Dim result As DialogResult = MessageBox.Show("Do you want Update data FROM C.Evo db System ?",
           "Pelrerio Info", MessageBoxButtons.YesNo,
MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Dim RowCount As Integer = -1

            ' With AllowAddNew the last grid row is the empty new-row placeholder and is excluded:
            ' 10 grid rows give a last index of 8, so rows 0 to 8 are processed.
            If C1TrueDBGrid1.AllowAddNew Then
                RowCount = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                RowCount = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim I As Integer = 0
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = RowCount
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()

            ' Holds the code of the last lookup. Because an empty string equals Nothing in VB, a
            ' first row whose code is empty does no lookup and receives Nothing in all four
            ' fields.
            Dim Key_CodCAV As String = Nothing

            Dim Key_WP_TIPO_CAVO As String = Nothing
            Dim Key_WP_TIPOLOGIA_CAVO As String = Nothing
            Dim Key_WP_GRUPPO_PER_SEZIONE As String = Nothing
            Dim Key_WP_FILI_CAVO As String = Nothing

            While I <= RowCount

                C1TrueDBGrid1.Row = I
                ' Consecutive rows with the same code reuse the four values fetched for the first
                ' of them.
                If Key_CodCAV <> C1TrueDBGrid1.Columns.Item("CODICE_CAVO").Value.ToString Then

                    ' The code is matched with LIKE and single quotes are doubled, so any '%' or
                    ' '_' in a code acts as a wildcard.
                    Dim SQL As String = " Select * From ANAGRAFICA_CAVI WHERE CODICE_CAVO Like '" & Replace(C1TrueDBGrid1.Columns.Item("CODICE_CAVO").Value.ToString, "'", "''") & "' ORDER BY ID"
                    Dim BGA_connection_tmp As OleDbConnection
                    Dim BGA_dataset_tmp As DataSet

                    BGA_connection_tmp = New OleDbConnection(My.Settings.BGA_ANAG_strConn)
                    BGA_connection_tmp.Open()
                    BGA_dataset_tmp = New DataSet()
                    Dim BGA_dataadapter_tmp As New OleDb.OleDbDataAdapter(SQL, BGA_connection_tmp)
                    BGA_dataadapter_tmp.Fill(BGA_dataset_tmp, "TMP_TABLE")

                    BGA_connection_tmp.Close()


                    Key_CodCAV = C1TrueDBGrid1.Columns.Item("CODICE_CAVO").Value.ToString

                    ' Count minus 1 differs from -1 only when at least one row came back; the
                    ' first row, lowest ID, supplies the values.
                    If (BGA_dataset_tmp.Tables("TMP_TABLE").Rows.Count - 1) <> -1 Then
                        Key_WP_TIPO_CAVO = BGA_dataset_tmp.Tables("TMP_TABLE").Rows(0)("WP_TIPO_CAVO").ToString
                        Key_WP_TIPOLOGIA_CAVO = BGA_dataset_tmp.Tables("TMP_TABLE").Rows(0)("WP_TIPOLOGIA_CAVO").ToString
                        Key_WP_GRUPPO_PER_SEZIONE = BGA_dataset_tmp.Tables("TMP_TABLE").Rows(0)("WP_GRUPPO_PER_SEZIONE").ToString
                        Key_WP_FILI_CAVO = BGA_dataset_tmp.Tables("TMP_TABLE").Rows(0)("WP_FILI_CAVO").ToString
                    Else
                        Key_WP_TIPO_CAVO = Nothing
                        Key_WP_TIPOLOGIA_CAVO = Nothing
                        Key_WP_GRUPPO_PER_SEZIONE = Nothing
                        Key_WP_FILI_CAVO = Nothing
                    End If
                End If


                ' Setting Value writes into the current row, which the assignment of
                ' C1TrueDBGrid1.Row above selected.
                C1TrueDBGrid1.Columns.Item("WP_TIPO_CAVO").Value = Key_WP_TIPO_CAVO
                C1TrueDBGrid1.Columns.Item("WP_TIPOLOGIA_CAVO").Value = Key_WP_TIPOLOGIA_CAVO
                C1TrueDBGrid1.Columns.Item("WP_GRUPPO_PER_SEZIONE").Value = Key_WP_GRUPPO_PER_SEZIONE
                C1TrueDBGrid1.Columns.Item("WP_FILI_CAVO").Value = Key_WP_FILI_CAVO

                RibbonProgressBar1.Value = I
                ' Shows progress as the current index over the last index, for example "Row:4/8".
                RibbonButton1.Text = "Row:" & CStr(I) & "/" & CStr(RowCount)

                I = I + 1

                ' Lets the window repaint the progress bar and text between rows during this long
                ' loop on the UI thread.
                Windows.Forms.Application.DoEvents()
            End While

            Me.ToolStripButton1.Enabled = True
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()

            Dim st As New StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod
            Dim errore As String = ex.Message + vbCrLf +
           "(" + Me.Name + " - " + sf.Name + ")"

            Clipboard.SetText(errore)

            MsgBox(errore, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            ' Besides the message box and clipboard, this error is also recorded through the event
            ' log routine.
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)

        End Try
    End Sub
End Class
