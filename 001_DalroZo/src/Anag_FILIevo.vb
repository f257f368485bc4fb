' Edits the ANAGRAFICA_FILI table in a C1TrueDBGrid. Load_DataBASE runs a SELECT over OleDb into a
' new DataSet and binds it through BindingSource1; the adapter and its command builder write edits
' back on save or after a prompt. Form load, view-all and the F3/F4 searches all reload through
' Load_DataBASE, and each first calls Verifica_Modifiche_DataBASE, because a reload replaces the
' DataSet along with any unsaved edits. The zoom items rescale the grid from sizes captured once
' at load. Two toolbar buttons copy rows from a base database in the application folder into the
' selected project's database.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Public Class Anag_FILIevo
    ''' <summary>
    ''' Opened and closed inside Load_DataBASE. The adapter keeps a reference to it, and
    ''' OleDbDataAdapter.Update opens a closed connection for the call and closes it again, so the
    ''' save paths work after the load has closed it.
    ''' </summary>
    Dim BGA_connection As OleDbConnection
    Dim BGA_dataadapter As OleDbDataAdapter
    ''' <summary>
    ''' Holds the single table "ANAGRAFICA_FILI" that the grid is bound to. It stays Nothing until
    ''' the first successful Load_DataBASE and is replaced on each later successful load. All three
    ''' save paths test GetChanges on it.
    ''' </summary>
    Dim BGA_dataset As DataSet
    ''' <summary>
    ''' Bound to the current adapter, it generates the INSERT, UPDATE and DELETE commands from the
    ''' SELECT text. OleDbCommandBuilder needs that SELECT to return a primary key or unique column,
    ''' so a search query that still selects * satisfies it.
    ''' </summary>
    Dim BGA_builder As OleDbCommandBuilder

    Dim BGA_connection_db2 As OleDbConnection
    Dim BGA_dataadapter_db2 As OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDbCommandBuilder

    Dim QRY_STRING_Order As String = Nothing

    ''' <summary>
    ''' Runs any SELECT text given by the caller and rebinds the grid to the result. The DataSet,
    ''' adapter and builder are rebuilt on each call, so rows changed but not yet saved in the
    ''' previous DataSet are dropped. Callers therefore offer a save first. On failure the message
    ''' box and clipboard report the error, and the grid stays bound to the previous data.
    ''' </summary>
    Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            ' Written before the query runs, so a query that then fails is still recorded as the
            ' last query.
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim BGA_sqlquery As String
            BGA_sqlquery = QRY_STRING

            ' The connection string is read from settings on every call, so a change to that
            ' setting takes effect at the next reload without restarting the form.
            BGA_connection = New OleDbConnection(My.Settings.BGA_ANAG_strConn)
            BGA_connection.Open()

            Dim newDataset As New DataSet()
            Dim newAdapter As New OleDbDataAdapter(BGA_sqlquery, BGA_connection)
            ' Creating the builder on the adapter is what lets the later Update calls find
            ' generated commands for added, changed and deleted rows. Without it, Update would
            ' throw as soon as a row needed a command the adapter lacks.
            Dim newBuilder As New OleDbCommandBuilder(newAdapter)
            ' The table name given here is the name every other method uses for binding and
            ' Update. Fill also accepts the loaded rows, so a freshly loaded DataSet reports no
            ' changes.
            newAdapter.Fill(newDataset, "ANAGRAFICA_FILI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder

            ' The BindingSource is the layer the grid edits through. BindingSource1.EndEdit in the
            ' save paths commits the row being edited into this DataSet.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "ANAGRAFICA_FILI"
            C1TrueDBGrid1.DataSource = BindingSource1
            ' The third argument keeps the grid's existing columns, including the layout loaded
            ' from XML at form load, instead of rebuilding them from the new table's schema. The
            ' zoom baseline list therefore stays aligned with the display columns across reloads.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_FILI", True)

            ' Closed right after Fill. The adapter reopens the connection by itself when Update
            ' runs.
            BGA_connection.Close()
        Catch ex As Exception
            ' Close is harmless on a connection that is already closed, so this also covers a
            ' failure that happens after the Close in the try block.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            ' The same handler shape is repeated throughout. A new StackFrame describes the
            ' current method, so sf.Name adds the method's name to the form name. The text is
            ' shown and also put on the clipboard so the user can paste it.
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the current cell in the ribbon: the cell text on RibbonButton1, which copies it on
    ''' click, and the row and column numbered from 1. For example, Row 0 and Col 2 show as "Row 1"
    ''' and "Col 3". It is called after every reload, navigation key and mouse click.
    ''' </summary>
    Sub Aggiorna_Dati_Griglia()
        Try
            ' The grid's indexer takes the row and column index and returns the cell's value.
            ' ToString turns it into the button caption.
            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " + CStr(C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " + CStr(C1TrueDBGrid1.Col + 1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Writes edits back without asking; the F3 and F4 searches call it after reloading.
    ''' SaveDBbutton_Click and Verifica_Modifiche_DataBASE repeat the same steps.
    ''' </summary>
    Sub Update_DataBASE()
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Commits the row still being edited into the DataTable. Without this, the most
            ' recently edited row would not yet count as modified and would be missed by
            ' GetChanges.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row has been added, modified or deleted, so an
            ' unchanged table never reaches the adapter.
            If IsNothing(BGA_dataset.GetChanges) = False Then
                ' After each row's command succeeds, its state returns to Unchanged, so a later
                ' save does not send the same rows again.
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_FILI")
                ' Runs after Update, so it only fixes the builder's generated UPDATE command on
                ' the adapter for later calls; the update just performed is not affected.
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before saving. Yes saves as Update_DataBASE does. No leaves the changes in the current
    ''' DataSet, where the caller's reload or the form's closing discards them. It is called before
    ''' every reload and on close.
    ''' </summary>
    Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()
            BindingSource1.EndEdit()

            If IsNothing(BGA_dataset.GetChanges) = False Then
                ' Button1 makes Yes the default, so pressing Enter saves.
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                    Me.BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_FILI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Closing runs three steps in order: offer to save pending edits, save the grid layout if the
    ''' 100% zoom item is checked, then hide the form.
    ''' </summary>
    Private Sub BasiCOD_Comuni_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try

            Dim BGA_F As Integer
            ' Runs first, while the DataSet and adapter are still bound, so a Yes can still write
            ' the edits.
            Verifica_Modifiche_DataBASE()

            For BGA_F = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms(BGA_F).Name.ToString = "MDIParent1" Then

                End If
            Next

            ' The saved layout is what Load reads back and uses as the zoom baseline. Saving only
            ' while 100% is checked keeps scaled widths from becoming the new baseline.
            If Zoom100.Checked Then
                Me.C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath + "\Cevo.ANA_FIL.Grd-01.xml")
            End If

            ' Hides the form after the layout is written.
            Me.Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Load order matters here. The layout is loaded before the data so the held columns survive
    ''' binding. The data is loaded before the baselines are captured, so BGA_Zoom scales from the
    ''' widths, row height and font actually shown at 100%.
    ''' </summary>
    Private Sub BasiCOD_Comuni_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim BGA_Primo_Avvio_Griglia As Boolean = True
            Dim BGA_ORDER_BY, BGA_SQL_Command As String
            Dim form1_width As Integer
            Dim form1_height As Integer
            Dim BGA_Dimensione As Integer

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Binds the grid to BindingSource1 before the layout is loaded and before any data
            ' exists; Load_DataBASE later fills the same BindingSource.
            Me.C1TrueDBGrid1.DataSource = BindingSource1

            ' The layout file sits in the application folder under a fixed name, the same path
            ' FormClosed writes to.
            Me.C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath + "\Cevo.ANA_FIL.Grd-01.xml")
            Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' Dividing by 1.25 sets the print preview to 80% of the screen. For example, a
            ' 1920x1080 screen gives 1536x864.
            Me.C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            BGA_ORDER_BY = "ID"
            BGA_SQL_Command = "Select * From ANAGRAFICA_FILI ORDER BY " + BGA_ORDER_BY
            ' The initial load is ordered by ID, the same order View All uses.
            Load_DataBASE(BGA_SQL_Command)

            Aggiorna_Dati_Griglia()

            ' The size is read before Dock is switched off and then set again, so undocking keeps
            ' the current size; the form is then placed at the top-left corner.
            form1_width = Me.Size.Width
            form1_height = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New System.Drawing.Size(form1_width, form1_height)
            Me.Location = New Point(0, 0)

            ' Worked example: a primary monitor 1920 pixels wide gives 1920*15 = 28800, divided by
            ' 567 gives about 50.79, and divided by 2.54 gives about 20.0, stored as the Integer
            ' 20.
            BGA_Dimensione = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width * (15) / 567 / 2.54 '1 proporzione

            DimW.Visible = False
            DimH.Visible = False

            Me.C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle

            ' Records each display column width of split 0 in order. BGA_Zoom indexes this list by
            ' the same position, so the list must have one entry per display column in that order.
            ' Entries are only appended, so the list is filled once per Load.
            For Each Col As C1.Win.C1TrueDBGrid.C1DisplayColumn In Me.C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CType(Col.Width, Single))
            Next

            ' The row height, record selector width and normal font size are the other baselines
            ' every zoom factor multiplies.
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles!Normal.Font.Size

            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Scales the grid from the baselines captured at Load, never from the current sizes, so
    ''' zooming repeatedly does not compound. A factor of 1 restores the originals exactly. CInt
    ''' rounds half to even: a baseline row height of 17 at 0.5 gives 8.5, which becomes 8.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            C1TrueDBGrid1.RowHeight = CInt(BGA_Zoom_rowHeight * pcnt)
            C1TrueDBGrid1.RecordSelectorWidth = CInt(BGA_Zoom_recSelWidth * pcnt)
            ' A Font's size cannot be changed in place, so a new Font is built from the same
            ' family at the scaled size.
            C1TrueDBGrid1.Styles!Normal.Font = New Font(C1TrueDBGrid1.Styles!Normal.Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            'definita singolarmente la larghezza delle colonne della griglia
            Dim i As Integer
            ' There must be at least as many entries in BGA_Zoom_colWidths as display columns. A
            ' column with no baseline entry fails the lookup, and the handler below reports it.
            ' Example: a baseline of 75 at 0.6 gives 45.
            For i = 0 To Me.C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CSng(BGA_Zoom_colWidths(i)) * pcnt
            Next

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Baselines written only by the Load handler and read only by BGA_Zoom.
    ''' </summary>
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' Holds boxed Single values, so BGA_Zoom converts each entry back with CSng before
    ''' multiplying.
    ''' </summary>
    Dim BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' The nine zoom items work as a radio group: each click checks its own item, unchecks the
    ''' other eight, and applies its factor. The checked item also decides whether FormClosed saves
    ''' the layout.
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

            BGA_Zoom(0.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            BGA_Zoom(0.6)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            BGA_Zoom(0.7)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            BGA_Zoom(0.8)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            BGA_Zoom(0.9)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The only factor that gives back the exact baseline sizes. With this item checked, closing
    ''' the form saves the layout.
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

            BGA_Zoom(1)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            BGA_Zoom(1.2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            BGA_Zoom(1.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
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

            ' Doubles every baseline, so a 75-pixel column becomes 150 and a row height of 20
            ' becomes 40.
            BGA_Zoom(2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, vbExclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pending edits are offered for saving first. Clearing FilterText and FilterApplyText then
    ''' removes the filter-bar conditions before all rows are reloaded by ID. The group label is
    ''' reset to "null" and hidden.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Dim BGA_SQL_Command As String
            Dim BGA_I As Integer

            Application.DoEvents()
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor

            For BGA_I = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(BGA_I).FilterText = ""
                C1TrueDBGrid1.Columns(BGA_I).FilterApplyText = False
            Next

            BGA_SQL_Command = "Select * From ANAGRAFICA_FILI ORDER BY ID"
            Load_DataBASE(BGA_SQL_Command)

            RibbonLabel4.Text = "null"

            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the filter dropdowns on every column. The new state is the inverse of the menu
    ''' item's current check, and it is written back only after all columns are updated, so the
    ''' check mark matches the grid.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim attivo As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            Dim BGA_I As Integer

            For BGA_I = 0 To C1TrueDBGrid1.Columns.Count - 1

                If attivo Then
                    C1TrueDBGrid1.Columns(BGA_I).FilterDropdown = True
                    C1TrueDBGrid1.Columns(BGA_I).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(BGA_I).FilterDropdown = False
                    C1TrueDBGrid1.Columns(BGA_I).FilterMultiSelect = False
                End If
            Next
            ' Set last, so an exception partway through the columns leaves the check mark
            ' unchanged.
            ColumnFilterToolStripMenuItem.Checked = attivo

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try

            ' The grid's own ExportTo handles the whole export.
            C1TrueDBGrid1.ExportTo()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            ' Close raises FormClosed, where pending edits are offered for saving and the layout
            ' may be saved.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Fires when an edited cell is about to be committed. Together with the navigator's delete
    ''' button, this is one of the two places that enable Save; only a successful SaveDBbutton_Click
    ''' disables it again.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            SaveDBbutton.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' F3 searches the current column, and F4 searches every column with the same pattern joined by
    ''' OR. Both sort by the current column, reload through Load_DataBASE and refresh the ribbon.
    ''' Alt combinations are ignored.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            Dim STR_VALUE_TO_SEARCH, STR_FIELD_TO_UPDATE As String
            Dim BGA_Col, BGA_I As Integer

            If e.Alt = False Then
                If e.KeyCode = Keys.F3 Then

                    ' Offered before the reload, because the reload replaces the DataSet and would
                    ' drop unsaved edits.
                    Verifica_Modifiche_DataBASE()

                    ' The current cell value becomes the InputBox default, so pressing Enter
                    ' searches for exactly that value.
                    STR_VALUE_TO_SEARCH = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                    STR_FIELD_TO_UPDATE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                    BGA_Col = C1TrueDBGrid1.Col

                    STR_VALUE_TO_SEARCH = InputBox("Enter text to search for in the current field." & vbCrLf _
                                                   & vbCrLf _
                                                   & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf _
                                                   & vbCrLf _
                                                   & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf _
                                                   & vbCrLf, "Pelrerio Info", STR_VALUE_TO_SEARCH)

                    ' The user's * becomes the SQL % wildcard. For example, "AB*" becomes "AB%"
                    ' and matches values starting with AB. A lone * becomes %, which matches every
                    ' non-null value and, with ORDER BY, reorders the table by this field.
                    STR_VALUE_TO_SEARCH = Replace(STR_VALUE_TO_SEARCH, "*", "%")

                    ' InputBox returns "" on Cancel or empty input, and in VB "" = Nothing is
                    ' True, so both exit without querying. The save prompt has already run at this
                    ' point.
                    If STR_VALUE_TO_SEARCH = Nothing Then
                        Exit Sub
                    End If

                    Me.Cursor = Cursors.WaitCursor
                    ' Single quotes in the search text are doubled so the text stays one SQL
                    ' literal. For example, O'NEIL becomes 'O''NEIL'. The field name comes from
                    ' the column's DataField.
                    Dim BGA_SQL_Command = "SELECT * FROM ANAGRAFICA_FILI WHERE [ANAGRAFICA_FILI." + STR_FIELD_TO_UPDATE + "] Like '" + Replace(STR_VALUE_TO_SEARCH, "'", "''") + "' ORDER BY " + STR_FIELD_TO_UPDATE
                    Load_DataBASE(BGA_SQL_Command)
                    Update_DataBASE()
                    Aggiorna_Dati_Griglia()
                    Me.Cursor = Cursors.Default

                End If
            End If

            ' Checked separately from F3, so a single key press matches at most one branch.
            If e.Alt = False Then
                If e.KeyCode = Keys.F4 Then

                    Verifica_Modifiche_DataBASE()

                    STR_VALUE_TO_SEARCH = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                    STR_FIELD_TO_UPDATE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                    BGA_Col = C1TrueDBGrid1.Col

                    STR_VALUE_TO_SEARCH = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf _
                                                   & vbCrLf _
                                                   & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf _
                                                   & vbCrLf _
                                                   & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf _
                                                   & vbCrLf, "Pelrerio Info", STR_VALUE_TO_SEARCH)

                    STR_VALUE_TO_SEARCH = Replace(STR_VALUE_TO_SEARCH, "*", "%")

                    If STR_VALUE_TO_SEARCH = Nothing Then
                        Exit Sub
                    End If


                    ' Same flow as F3, except that the pattern is tested against every bound
                    ' column.
                    Dim BGA_SQL_Command = "SELECT * FROM ANAGRAFICA_FILI "
                    BGA_SQL_Command += "WHERE "
                    ' Starts as Nothing. VB string concatenation treats Nothing as empty, so the
                    ' first += gives just the first term.
                    Dim BGA_FILTER As String = Nothing
                    ' Every term except the last ends in " OR ". For example, columns ID and FILO
                    ' with "%X%" give "[ANAGRAFICA_FILI.ID] LIKE '%X%' OR [ANAGRAFICA_FILI.FILO]
                    ' LIKE '%X%' ". The trailing space separates ORDER BY.
                    For BGA_I = 0 To C1TrueDBGrid1.Columns.Count - 1
                        If BGA_I = C1TrueDBGrid1.Columns.Count - 1 Then
                            BGA_FILTER += "[ANAGRAFICA_FILI." + C1TrueDBGrid1.Columns(BGA_I).DataField.ToString + "] LIKE '" + Replace(STR_VALUE_TO_SEARCH, "'", "''") + "' "
                        Else
                            BGA_FILTER += "[ANAGRAFICA_FILI." + C1TrueDBGrid1.Columns(BGA_I).DataField.ToString + "] LIKE '" + Replace(STR_VALUE_TO_SEARCH, "'", "''") + "' OR "
                        End If
                    Next
                    ' The sort column is the column that was current when F4 was pressed.
                    BGA_SQL_Command += BGA_FILTER + "ORDER BY " + STR_FIELD_TO_UPDATE

                    Load_DataBASE(BGA_SQL_Command)
                    Update_DataBASE()
                    Aggiorna_Dati_Griglia()

                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Handled on key up, after the grid has already moved the current cell, so the ribbon shows
    ''' the new position. Other keys do not refresh it.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            If e.KeyCode = Keys.Down Or
                e.KeyCode = Keys.Up Or
                e.KeyCode = Keys.PageUp Or
                e.KeyCode = Keys.PageDown Or
                e.KeyCode = Keys.Left Or
                e.KeyCode = Keys.Right Or
                e.KeyCode = Keys.Home Or
                e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' A mouse click can change the current cell, so the ribbon is refreshed.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Clipboard.SetText throws on an empty string, so the button text is copied only when it is
    ''' not empty. Clearing first means an empty cell leaves the clipboard empty.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Same steps as Update_DataBASE, then disables the button. An exception skips the disable, so
    ''' the button stays enabled while changes are still unsaved.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Commits the cell or row still being edited before checking for changes.
            BindingSource1.EndEdit()
            If IsNothing(BGA_dataset.GetChanges) = False Then
                Me.BGA_dataadapter.AcceptChangesDuringUpdate = True
                Me.BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_FILI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            Dim X As System.Windows.Forms.DialogResult

            Application.DoEvents()
            ' Button2 (No) is the default, so pressing Enter does not delete.
            X = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor

            If X = DialogResult.Yes Then
                Dim Riga As Integer
                ' The bounds are read once, so the loop runs Rows.Count times. For example, with 3
                ' rows Riga takes -1, 0 and 1, giving three deletions.
                For Riga = -1 To C1TrueDBGrid1.Splits(0).Rows.Count - 2
                    ' Each pass deletes the current first row and then saves it at once through
                    ' SaveDBbutton_Click, so each row is written to the database as it goes.
                    C1TrueDBGrid1.Row = 0
                    C1TrueDBGrid1.Delete()
                    SaveDBbutton_Click(sender, e)
                Next

                Aggiorna_Dati_Griglia()

                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", vbInformation, "Zaldenix Info")
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Only marks the data as changed. The row is not removed from the database until Save is
    ''' pressed or a save prompt is accepted.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        SaveDBbutton.Enabled = True
    End Sub

    ''' <summary>
    ''' The setting is written before Anag_REPORT is shown.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        My.Settings.Anag_CORRENTI = "FILI"
        Anag_REPORT.Show()
    End Sub

    ''' <summary>
    ''' Copies every row from the base database into the selected project's database. The project
    ''' table is read only to count its rows. If it has rows, the user confirms deleting them all,
    ''' and No cancels the whole export. The copy then runs as one INSERT ... SELECT on a connection
    ''' to the base file.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try
            ' Exits when no project is selected, before any connection is opened.
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", vbExclamation, "Pelrerio Info")
                Exit Sub
            End If

            Dim BGA_strConn, BGA_sqlquery As String
            ' These locals share names with the form's fields and hide them inside this method, so
            ' the grid's DataSet and connection are left untouched.
            Dim BGA_connection As OleDbConnection
            Dim BGA_dataset As DataSet

            ' The project file path is built from the folder and file-name settings, with the
            ' password taken from settings.
            BGA_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" _
                                & My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB _
                                & ";Jet OLEDB:Database Password=" + My.Settings.ProjectNAME_ACCDB_PASS

            Application.DoEvents()

            BGA_sqlquery = " Select * From ANAGRAFICA_FILI ORDER BY ID"

            BGA_connection = New OleDbConnection(BGA_strConn)
            BGA_connection.Open()

            BGA_dataset = New DataSet()
            Try
                Dim BGA_dataadapter = New OleDbDataAdapter(BGA_sqlquery, BGA_connection)
                BGA_dataadapter.Fill(BGA_dataset, "ANAGRAFICA_FILI")
            Finally
                BGA_connection.Close()
            End Try

            ' Rows.Count - 1 <> -1 is the same test as Rows.Count <> 0, so the prompt appears only
            ' when the project table already holds rows.
            If BGA_dataset.Tables("ANAGRAFICA_FILI").Rows.Count - 1 <> -1 Then

                ' Button1 (Yes) is the default, so pressing Enter deletes.
                If MessageBox.Show("Existing DATA in the current project system db, do you want to delete all DATA ...", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                    Dim BGA_strConn_ As String
                    Dim BGA_sqlquery_ As String
                    BGA_strConn_ = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" _
                                    & My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB _
                                    & ";Jet OLEDB:Database Password=" + My.Settings.ProjectNAME_ACCDB_PASS

                    ' Deletes every row in the project table, so the copy that follows does not
                    ' add to existing data.
                    BGA_sqlquery_ = "DELETE ANAGRAFICA_FILI.* " _
                                & "FROM ANAGRAFICA_FILI;"

                    Dim BGA_connection_ = New OleDbConnection(BGA_strConn_)
                    BGA_connection_.Open()
                    Try
                        Dim BGA_command_ As New OleDbCommand(BGA_sqlquery_, BGA_connection_)
                        BGA_command_.ExecuteNonQuery()
                    Finally
                        BGA_connection_.Close()
                    End Try
                Else

                    ' Declining the delete ends the method without copying anything and without
                    ' any message.
                    Exit Sub

                End If

            End If

            ' The source is PELRERIO_ANAGRAFICA.accdb in the application folder, opened without a
            ' password.
            Dim BGA_strConn_BASE, BGA_sqlquery_BASE As String
            BGA_strConn_BASE = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" _
                                & My.Application.Info.DirectoryPath + "\PELRERIO_ANAGRAFICA.accdb"

            ' The bracketed prefix names the project file as an external database, so a single
            ' statement run on the base connection reads locally and writes to the project. Only
            ' CODICE_FILO, FILO and DESCRIZIONE are copied; ID is left for the target to assign.
            BGA_sqlquery_BASE = "INSERT INTO [" + My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB + ";pwd=YOUR_PROJECT_DB_PASSWORD].ANAGRAFICA_FILI ( CODICE_FILO, FILO, DESCRIZIONE ) " + _
                                "SELECT ANAGRAFICA_FILI.CODICE_FILO, ANAGRAFICA_FILI.FILO, ANAGRAFICA_FILI.DESCRIZIONE " + _
                                "FROM ANAGRAFICA_FILI ORDER BY ANAGRAFICA_FILI.ID "

            ' Opened only for the INSERT and closed in Finally, even if the statement fails.
            Dim BGA_connection_BASE = New OleDbConnection(BGA_strConn_BASE)
            BGA_connection_BASE.Open()
            Try
                Dim BGA_command_BASE As New OleDbCommand(BGA_sqlquery_BASE, BGA_connection_BASE)
                BGA_command_BASE.ExecuteNonQuery()
            Finally
                BGA_connection_BASE.Close()
            End Try
            ' Reached only when every step before it succeeded; any failure goes to the handler
            ' instead.
            MsgBox("Data Successfully exported to the database project ... ", vbInformation, "Pelrerio Info")

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces only the rows whose CODICE_FILO starts with "BR": those rows are deleted from the
    ''' project database and copied again from the base database. Other rows are left as they are,
    ''' and no confirmation is asked. For example, "BR01" is replaced, but "XBR1" is not.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", vbExclamation, "Pelrerio Info")
                Exit Sub
            End If


            ' Same project connection string as in ToolStripButton5_Click.
            Dim BGA_strConn_, BGA_sqlquery_ As String
            BGA_strConn_ = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" _
                                & My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB _
                                & ";Jet OLEDB:Database Password=" + My.Settings.ProjectNAME_ACCDB_PASS

            ' Runs before the insert, so running the button again replaces the BR rows instead of
            ' duplicating them.
            BGA_sqlquery_ = "DELETE * " _
                        & "FROM ANAGRAFICA_FILI " _
                        & "WHERE ANAGRAFICA_FILI.CODICE_FILO Like 'BR%'; "

            Dim BGA_connection_ = New OleDbConnection(BGA_strConn_)
            BGA_connection_.Open()
            Try
                Dim BGA_command_ As New OleDbCommand(BGA_sqlquery_, BGA_connection_)
                BGA_command_.ExecuteNonQuery()
            Finally
                BGA_connection_.Close()
            End Try

            ' Like ToolStripButton5_Click, the copy runs on a connection to the base file in the
            ' application folder.
            Dim BGA_strConn_Base, BGA_sqlquery_Base As String
            BGA_strConn_Base = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" _
                                & My.Application.Info.DirectoryPath + "\PELRERIO_ANAGRAFICA.accdb"

            ' The WHERE clause uses the same 'BR%' pattern as the delete above, so exactly the
            ' removed set of codes is copied back.
            BGA_sqlquery_Base = "INSERT INTO [" + My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME_ACCDB + ";pwd=YOUR_PROJECT_DB_PASSWORD].ANAGRAFICA_FILI ( CODICE_FILO, FILO, DESCRIZIONE ) " + _
                "SELECT ANAGRAFICA_FILI.CODICE_FILO, ANAGRAFICA_FILI.FILO, ANAGRAFICA_FILI.DESCRIZIONE " + _
                "FROM ANAGRAFICA_FILI " + _
                "WHERE (ANAGRAFICA_FILI.CODICE_FILO) Like 'BR%' " + _
                "ORDER BY ANAGRAFICA_FILI.ID "

            Dim BGA_connection_Base = New OleDbConnection(BGA_strConn_Base)
            BGA_connection_Base.Open()
            Try
                Dim BGA_command_Base As New OleDbCommand(BGA_sqlquery_Base, BGA_connection_Base)
                BGA_command_Base.ExecuteNonQuery()
            Finally
                BGA_connection_Base.Close()
            End Try
            MsgBox("Data Successfully exported to the database project ... ", vbInformation, "Pelrerio Info")

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The clipboard is cleared before the message is built.
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackFrame
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim msg As String = ex.Message + vbNewLine + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(msg)
            MsgBox(msg, vbCritical, "DalroZo error information ...")
            ' Besides the message box and clipboard, this handler also passes the error text,
            ' prefixed with "Error: ", to BGA_Event_MANAGEMENT.RegistrazioneEVENTO.
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + msg)
        End Try
    End Sub
End Class
