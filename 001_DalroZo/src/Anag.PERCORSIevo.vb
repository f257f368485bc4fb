' Provides a grid editor for the ANAGRAFICA_PERCORSI table. Load_DataBASE fills a DataSet through
' an OleDb adapter and command builder, then binds it to C1TrueDBGrid1 through BindingSource1.
' Update_DataBASE, Verifica_Modifiche_DataBASE and SaveDBbutton_Click write pending row changes
' back through that same adapter. The search keys, the group filter and View All each offer to
' save edits first, then reload, which replaces the adapter, dataset and builder together. Zoom
' commands rescale the grid from baseline sizes captured at form load, and the group export copies
' the current group's rows into the project database named in settings.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.Win.C1TrueDBGrid

Imports System.Text.RegularExpressions



Public Class Anag_PERCORSIevo

    ''' <summary>
    ''' Form-level so that loading, saving and querying in different handlers share one connection,
    ''' adapter, dataset and builder. Each Load_DataBASE call replaces this connection and closes it
    ''' once the fill ends. Afterwards the adapter's Update opens and closes it again whenever it
    ''' writes changes.
    ''' </summary>
    Dim BGA_connection As OleDbConnection
    ''' <summary>
    ''' The adapter that filled BGA_dataset. Update_DataBASE, Verifica_Modifiche_DataBASE and
    ''' SaveDBbutton_Click write through it, so it must always belong to the dataset currently bound
    ''' to the grid.
    ''' </summary>
    Dim BGA_dataadapter As OleDbDataAdapter
    Dim BGA_dataset As DataSet
    ''' <summary>
    ''' Generates the INSERT, UPDATE and DELETE commands from the adapter's SELECT. It is replaced
    ''' together with the adapter on every load, so it always matches the latest query text.
    ''' </summary>
    Dim BGA_builder As OleDbCommandBuilder
    Dim BGA_connection_db2 As OleDbConnection
    Dim BGA_dataadapter_db2 As OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDbCommandBuilder
    Dim QRY_STRING_Order As String = Nothing

    REM Zoom variables
    Dim BGA_Zoom_rowHeight As Integer
    ''' <summary>
    ''' Baseline grid sizes (row height, record selector width, font size and column widths) are
    ''' read once in the Load handler. BGA_Zoom always multiplies these saved values rather than the
    ''' grid's current ones, so 50% followed by 200% ends at twice the baseline, not at the baseline
    ''' itself.
    ''' </summary>
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' One Single per display column of split 0, in display order. BGA_Zoom reads it back by the
    ''' same index, so it must hold at least as many entries as the grid has display columns.
    ''' </summary>
    Dim BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Runs QRY_STRING against the connection string in settings and fills it into a table named
    ''' "ANAGRAFICA_PERCORSI". It then rebinds BindingSource1 and the grid to the new data. Every
    ''' search, filter and reload in this form goes through here.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)

        Try

            ' The query is stored in settings before it runs, so a query that then fails is still
            ' the one recorded.
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim strSql As String = QRY_STRING

            BGA_connection = New OleDb.OleDbConnection(My.Settings.BGA_ANAG_strConn)
            BGA_connection.Open()
            ' The new dataset, adapter and builder stay local until Fill succeeds. If the query
            ' throws, the form keeps the previous data and adapter still bound and writable.
            Dim new_dataset As New DataSet
            Dim new_dataadapter As New OleDbDataAdapter(strSql, BGA_connection)
            ' The builder must be attached to the adapter before any Update. It derives its
            ' commands from the SELECT text, so the filtered queries of F3, F4 and the group
            ' filter still produce writable results.
            Dim new_builder As New OleDbCommandBuilder(new_dataadapter)
            ' "ANAGRAFICA_PERCORSI" is the DataTable key that the binding below and every Update
            ' call use, so these names must stay identical.
            new_dataadapter.Fill(new_dataset, "ANAGRAFICA_PERCORSI")
            BGA_dataset = new_dataset
            BGA_dataadapter = new_dataadapter
            BGA_builder = new_builder
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "ANAGRAFICA_PERCORSI"
            C1TrueDBGrid1.DataSource = BindingSource1
            ' Binding through BindingSource1 lets BindingSource1.EndEdit in the save methods
            ' commit the row the grid is editing.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_PERCORSI", True)

            ' Fill has finished reading, so the connection can be released. Later writes reopen it
            ' through the adapter.
            BGA_connection.Close()

        Catch ex As Exception

            Cursor = Cursors.Default

            ' A StackFrame created here reports the method holding this catch. For example, a
            ' failed fill produces the message text followed by "(form name - Load_DataBASE)". The
            ' same text is also put on the clipboard so it can be pasted elsewhere.
            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        Finally
            If BGA_connection IsNot Nothing Then BGA_connection.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the status bar from the grid's current cell: RibbonButton1 shows the cell text,
    ''' and the labels show 1-based positions. For example, Row 0 and Col 2 display as "Row 1" and
    ''' "Col 3". Exceptions, such as no current cell, go to the error message below.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1
        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending row changes with a wait cursor and no confirmation. The F3 and F4 searches
    ''' call it right after reloading.
    ''' </summary>
    Public Sub Update_DataBASE()

        Try

            ' Lets pending window messages finish, such as repainting after a closed dialog,
            ' before the wait cursor appears.
            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            ' Commits the row the grid is still editing into the DataTable. Without this, the last
            ' edited cell would be missing from GetChanges and would not be saved.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row was added, modified or deleted, so the
            ' adapter is not called when there is nothing to write.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                ' With AcceptChangesDuringUpdate, each row that was written successfully is marked
                ' unchanged, so a later Update does not send it again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_PERCORSI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Cursor = Cursors.Default
            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try

    End Sub

    ''' <summary>
    ''' Same write as Update_DataBASE, but only after the user answers Yes. On No the edits stay in
    ''' the dataset. Callers reload right afterwards, though, which discards them.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()

        Try

            Application.DoEvents()

            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                ' Yes is the default button, so pressing Enter saves.
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_PERCORSI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()

                End If
            End If

        Catch ex As Exception

            Cursor = Cursors.Default
            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try

    End Sub

    ''' <summary>
    ''' On close, offers to save pending edits, then stores the grid layout and hides the form.
    ''' </summary>
    Private Sub BasiCOD_Comuni_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Try

            REM All'uscita dalla maschera verifica se esiistono modifiche da salvare 
            Verifica_Modifiche_DataBASE()

            Dim KKK As Integer
            For KKK = 0 To Application.OpenForms.Count - 1
                If Not Application.OpenForms(KKK).Name.ToString = "MDIParent1" Then
                End If
            Next

            ' The layout is saved only while 100% zoom is checked. The Load handler takes its zoom
            ' baselines from the loaded layout, so saving a zoomed layout would make zoomed widths
            ' and heights the new 100%.
            If Zoom100.Checked = True Then
                ' Same file name that the Load handler reads, placed next to the executable.
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.ANA_PER.Grd-01.xml")
            End If

            Visible = False

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        End Try

    End Sub

    ''' <summary>
    ''' Order matters here. The layout is loaded before the data, and the zoom baselines are
    ''' captured only after both, so they reflect the restored column widths and the real columns.
    ''' </summary>
    Private Sub BasiCOD_Comuni_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            Me.C1TrueDBGrid1.DataSource = BindingSource1
            ' Restores the layout saved at close from the executable's folder. A failure here
            ' jumps to the error message and skips the rest of setup, including the data load.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.ANA_PER.Grd-01.xml")

            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100

            Dim BGA_Query_temp As String

            ' Sizes the print preview to 80% of the screen in each direction, because dividing by
            ' 1.25 is the same as multiplying by 0.8. For example, a 1920x1080 screen gives a
            ' 1536x864 preview.
            C1TrueDBGrid1.PreviewInfo.Size = New Drawing.Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            ' The initial view is the whole table ordered by ID, the same query View All uses.
            BGA_Query_temp = "Select * From ANAGRAFICA_PERCORSI ORDER BY ID"

            Load_DataBASE(BGA_Query_temp)

            Aggiorna_Dati_Griglia()

            ' The size is read before undocking and then set again, so the form keeps its current
            ' dimensions while it becomes a free window at the top-left corner.
            Dim W_Form As Integer = Me.Size.Width
            Dim H_Form As Integer = Me.Size.Height
            Me.Dock = System.Windows.Forms.DockStyle.None
            Me.Size = New Size(W_Form, H_Form)
            Me.Location = New Point(0, 0)

            Dim ris As Integer = SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54

            DimW.Visible = False
            DimH.Visible = False

            ' The visual style number kept in settings is cast to the grid's VisualStyle enum.
            C1TrueDBGrid1.VisualStyle = CType(My.Settings.BGA_VisualStyle, VisualStyle)

            ' Captures each display column's width after layout and data are in place, in the same
            ' order BGA_Zoom later uses to index the list.
            For Each gridCol As C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(gridCol.Width))
            Next

            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' The base size of the "Normal" style font, which BGA_Zoom scales.
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            ' The group labels are shown only by ToolStripButton4_Click while a group filter is
            ' active.
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False

            REM Bottone export to Project 
            ToolStripButton5.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try
    End Sub

    REM ========================================================================================================================================
    REM Gestione Griglia formattata per ALL
    REM ========================================================================================================================================

    'Zoom
    Private Sub BGA_Zoom(ByVal pcnt As Single)

        ' Sets every size to its baseline times pcnt. For example, with pcnt 1.5 a baseline row
        ' height of 20 becomes 30, and font size 8 becomes 12. Integer properties take the product
        ' rounded by VB conversion, so a selector width of 17 at 0.5 gives 8.5, which rounds to 8.
        Try

            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            ' Font size cannot be changed on an existing Font, so a new Font of the same family is
            ' built at the scaled size.
            C1TrueDBGrid1.Styles("Normal").Font = New Drawing.Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' Each display column i takes saved width i times pcnt. If BGA_Zoom_colWidths has
                ' fewer entries than the grid has columns, the index fails and the error message
                ' is shown.
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CSng(BGA_Zoom_colWidths(i)) * pcnt
            Next

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)


        End Try
    End Sub
    REM ========================================================================================================================================
    REM Configurazione dello Zoom
    REM ========================================================================================================================================
    Private Sub Zoom50_Click(sender As Object, e As EventArgs) Handles Zoom50.Click

        Try
            ' Every zoom item unchecks the other eight, so only the clicked factor remains
            ' checked. Zoom100's checked state later decides whether the layout is saved on close.
            Zoom50.Checked = True
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(0.5)
            REM
        Catch ex As Exception

            ' The zoom handlers report errors with the plain exception text and an exclamation
            ' icon, without the method name used elsewhere.
            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

        End Try
    End Sub
    Private Sub Zoom60_Click(sender As Object, e As EventArgs) Handles Zoom60.Click

        Try
            Zoom50.Checked = False
            ' Same pattern as Zoom50, at factor 0.6.
            Zoom60.Checked = True
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(0.6)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

        End Try

    End Sub
    Private Sub Zoom70_Click(sender As Object, e As EventArgs) Handles Zoom70.Click

        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            ' Same pattern, at factor 0.7.
            Zoom70.Checked = True
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(0.7)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

        End Try

    End Sub
    Private Sub Zoom80_Click(sender As Object, e As EventArgs) Handles Zoom80.Click

        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            ' Same pattern, at factor 0.8.
            Zoom80.Checked = True
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(0.8)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

        End Try

    End Sub
    Private Sub Zoom90_Click(sender As Object, e As EventArgs) Handles Zoom90.Click

        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            ' Same pattern, at factor 0.9.
            Zoom90.Checked = True
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(0.9)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

        End Try

    End Sub
    Private Sub Zoom100_Click(sender As Object, e As EventArgs) Handles Zoom100.Click

        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            ' A factor of 1 restores the captured baselines exactly. Checking this item also
            ' allows the layout to be saved on close.
            Zoom100.Checked = True
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(1)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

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
            ' Same pattern, at factor 1.2.
            Zoom120.Checked = True
            Zoom150.Checked = False
            Zoom200.Checked = False
            REM
            BGA_Zoom(1.2)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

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
            ' Same pattern, at factor 1.5.
            Zoom150.Checked = True
            Zoom200.Checked = False
            REM
            BGA_Zoom(1.5)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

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
            ' Same pattern, at factor 2, which doubles every baseline size.
            Zoom200.Checked = True
            REM
            BGA_Zoom(2)
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)

        End Try

    End Sub
    REM ========================================================================================================================================
    REM Tools dello Zoom
    REM ========================================================================================================================================
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click

        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            Dim Loop_counter As Integer
            ' Clears the grid's own filter text on every column, so rows hidden by the grid do not
            ' stay hidden after the full table reloads.
            For Loop_counter = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(Loop_counter).FilterText = ""
                C1TrueDBGrid1.Columns(Loop_counter).FilterApplyText = False
            Next

            Dim BGA_Query_temp As String

            ' Reloads the whole table ordered by ID, after offering to save pending edits.
            Verifica_Modifiche_DataBASE()
            BGA_Query_temp = "Select * From ANAGRAFICA_PERCORSI ORDER BY ID"
            Load_DataBASE(BGA_Query_temp)

            REM quando faccio il view all elimno un eventuale filtro sul gruppo 
            RibbonLabel4.Text = "null"

            ' Leaving the group filter hides the group labels, and the export button is disabled
            ' again because no group is selected.
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False

            REM Bottone export to Project 
            ToolStripButton5.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Toggles the filter drop-downs on every column, based on the menu item's checked state.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnFilterToolStripMenuItem.Click

        Try
            Dim Loop_counter As Integer
            ' The new state is computed once, before the loop. The item's Checked property changes
            ' inside the loop, so reading it per column would flip the setting back and forth.
            ' With zero columns the check mark stays as it was.
            Dim Enable_filter As Boolean = Not ColumnFilterToolStripMenuItem.Checked

            For Loop_counter = 0 To C1TrueDBGrid1.Columns.Count - 1 Step 1

                If Enable_filter Then
                    C1TrueDBGrid1.Columns(Loop_counter).FilterDropdown = TRUE
                    C1TrueDBGrid1.Columns(Loop_counter).FilterMultiSelect = TRUE
                    ColumnFilterToolStripMenuItem.Checked = TRUE
                Else
                    C1TrueDBGrid1.Columns(Loop_counter).FilterDropdown = FALSE
                    C1TrueDBGrid1.Columns(Loop_counter).FilterMultiSelect = FALSE
                    ColumnFilterToolStripMenuItem.Checked = FALSE
                End If

            Next

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try
    End Sub
    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click

        Try

            ' Export is left entirely to the grid's own ExportTo.
            C1TrueDBGrid1.ExportTo()

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Try
            ' Closing raises FormClosed, which offers to save edits and stores the layout.
            Me.Close()
        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try

    End Sub
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate

        Try
            ' Enables the save button as soon as a cell edit is about to be committed, marking
            ' unsaved changes. SaveDBbutton_Click disables it again after writing.
            SaveDBbutton.Enabled = True
        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try
    End Sub

    REM ========================================================================================================================================
    REM ========================================================================================================================================
    REM ========================================================================================================================================
    REM ========================================================================================================================================
    REM CAMPO DI RICERCA TESTO PER FILTRARE SULLA COLONNA CORRENTE
    REM ========================================================================================================================================
    REM ========================================================================================================================================
    REM ========================================================================================================================================
    REM ========================================================================================================================================
    REM 
    REM Questo codice ha i seguenti significati attribuiti ai tasti:
    REM 
    REM F3 = Ricerca all'interno della colonna corrente
    REM F4 = Ricerca super filtro contemporaneamente su tutte le colonne
    REM 
    REM Nella maschera di ricerca, per il significato degli asterischi:
    REM
    REM "*" : equivale a "tutto"
    REM "*XXX" : equivale a "tutti quei record che finiscono con XXX"
    REM "XXX*" : equivale a "tutti quei record che iniziano con XXX"
    REM "*XXX*" : equivale a "tutti quei record che contengono da qualche parte all'interno l'espressione XXX"
    REM 
    REM Quindi gli asterischi significano "qualsiasi cosa".
    REM 
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        '
        Try
            '
            Dim PPP_result As String
            ' Shared by both search keys: the current cell's text and the data field of the
            ' current column.
            Dim PPP_actual_value As String
            Dim PPP_actual_field_name As String

            REM CAMPO DI RICERCA TESTO PER FILTRARE SULLA COLONNA CORRENTE
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                REM Before to launch the query we have to save eventual modified datas
                Verifica_Modifiche_DataBASE()
                ' The current cell's value becomes the default answer in the input box. The
                ' column's DataField, not its caption, names the SQL column.
                PPP_actual_value = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                PPP_actual_field_name = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim PPP_Actual_grid_order As Integer = C1TrueDBGrid1.Col
                REM
                PPP_result = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf &
                                      "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf &
                                      "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf,
                                      "Pelrerio Info", PPP_actual_value)
                REM
                PPP_result = Replace(PPP_result, "*", "%")
                ' The '*' characters have already become the SQL LIKE wildcard '%', so "AB*"
                ' becomes "AB%" and a lone "*" becomes "%", which reorders the whole table by this
                ' column. Cancel or an empty answer gives an empty string, which compares equal to
                ' Nothing in VB, so the method exits before any query runs.
                If PPP_result = Nothing Then
                    Exit Sub
                End If
                ' Doubles single quotes so the text stays inside the quoted literal. For example,
                ' O'NEIL is sent as 'O''NEIL'.
                PPP_result = Replace(PPP_result, "'", "''")
                Me.Cursor = Cursors.WaitCursor
                Dim BGA_Query_temp As String
                ' For field CODICE_PERCORSO and input "AB*", this yields: SELECT * FROM
                ' ANAGRAFICA_PERCORSI WHERE [ANAGRAFICA_PERCORSI.CODICE_PERCORSO] Like 'AB%' ORDER
                ' BY CODICE_PERCORSO.
                BGA_Query_temp = "SELECT * FROM" & " ANAGRAFICA_PERCORSI" & " WHERE [" & "ANAGRAFICA_PERCORSI" & "." & PPP_actual_field_name & "] Like '" & PPP_result & "' ORDER BY " & PPP_actual_field_name
                Load_DataBASE(BGA_Query_temp)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
                REM
                Me.Cursor = Cursors.Default
                REM
            End If
            REM
            REM RICERCA SU TUTTE LE COLONNE AL VOLO
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                REM Before to launch the query we have to save eventual modified datas
                Verifica_Modifiche_DataBASE()
                ' F4 searches every column for the same pattern and sorts by the current column.
                PPP_actual_value = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                PPP_actual_field_name = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim PPP_Actual_grid_order As Integer = C1TrueDBGrid1.Col
                REM
                PPP_result = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf &
                                      "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf &
                                      "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf,
                                      "Pelrerio Info", PPP_actual_value)
                REM
                PPP_result = Replace(PPP_result, "*", "%")
                If PPP_result = Nothing Then
                    Exit Sub
                End If
                PPP_result = Replace(PPP_result, "'", "''")
                Dim BGA_Query_temp As String
                BGA_Query_temp = "SELECT * FROM" & " ANAGRAFICA_PERCORSI "
                BGA_Query_temp &= "WHERE "
                Dim _BGA_Query_temp As String = Nothing
                ' Builds one LIKE test per column, joined with OR, and leaves the OR off after the
                ' last column. For columns A, B, C and input "x*", the result is
                ' [ANAGRAFICA_PERCORSI.A] LIKE 'x%' OR [ANAGRAFICA_PERCORSI.B] LIKE 'x%' OR
                ' [ANAGRAFICA_PERCORSI.C] LIKE 'x%'.
                For i = 0 To C1TrueDBGrid1.Columns.Count - 1
                    If i = C1TrueDBGrid1.Columns.Count - 1 Then
                        _BGA_Query_temp &= "[ANAGRAFICA_PERCORSI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "]" & " LIKE " & "'" & PPP_result & "' "
                    Else
                        _BGA_Query_temp &= "[ANAGRAFICA_PERCORSI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "]" & " LIKE " & "'" & PPP_result & "' OR "
                    End If
                Next
                ' The trailing space after the last LIKE term keeps it apart from ORDER BY, and
                ' the sort column is the one that was current when F4 was pressed.
                BGA_Query_temp &= _BGA_Query_temp & "ORDER BY " & PPP_actual_field_name
                Load_DataBASE(BGA_Query_temp)
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
                REM
            End If
            REM  
        Catch ex As Exception

            Cursor = Cursors.Default
            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        End Try
        REM
    End Sub
    REM
    REM
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp

        ' Navigation keys are handled on KeyUp, after the grid has moved the current cell, so the
        ' status bar shows the new position.
        Try

            REM Aggiorna i dati visualizzati nella ribbon status bar in funzione della posizione del cursore

            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                REM
                Aggiorna_Dati_Griglia()
                REM
            End If

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        End Try

    End Sub
    ''' <summary>
    ''' Clicking a cell refreshes the status bar to the clicked position.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick

        Try

            REM Aggiorna i dati visualizzati nella ribbon status bar in funzione della posizione del mouse
            Aggiorna_Dati_Griglia()

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        End Try

    End Sub
    REM ========================================================================================================================================
    REM Gestione Ribbon status bar
    REM ========================================================================================================================================
    REM
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click

        REM Questo bottone permette di visualizzare il contenuto della cella corrente 
        REM e di copiarlo nella clipboard per essere riutilizzato in altri contesti. 

        Clipboard.Clear()
        ' Clipboard.SetText rejects an empty string, so it is called only when the button shows
        ' text. The clipboard has already been cleared either way.
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)

    End Sub
    REM
    REM ========================================================================================================================================
    REM Gestione Pulsanti tasti funzione avanzati
    REM ========================================================================================================================================
    REM
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click

        ' Writes all pending changes without asking, then disables the button until
        ' BeforeColUpdate or a navigator delete enables it again.
        Try

            Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_PERCORSI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If

            ' Disabled even when there was nothing to write, and also when the update throws (the
            ' message is shown first).
            SaveDBbutton.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row of split 0 in the current view and saves after each deletion.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try
            REM
            Application.DoEvents()
            REM 
            REM La prima cosa da fare è effettuare una conferma dell'eliminazione dei dati in accesso
            REM 
            Dim result As DialogResult = MessageBox.Show("Do you want to delete all filtered data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            REM
            Me.Cursor = Cursors.WaitCursor
            REM
            If result = System.Windows.Forms.DialogResult.Yes Then
                REM
                Dim i As Integer
                ' Walks from the last row to row 0, so deleting a row never shifts the index of a
                ' row still to be visited. For example, with three rows it visits 2, 1, then 0.
                ' Each iteration saves at once, so rows deleted before a failure are already
                ' written. SaveDBbutton_Click catches its own errors, so a failed save shows a
                ' message and the loop continues.
                For i = C1TrueDBGrid1.Splits(0).Rows.Count - 1 To 0 Step -1
                    REM From the current line 
                    C1TrueDBGrid1.Row = i
                    REM Delete the current row
                    C1TrueDBGrid1.Delete()
                    REM Save changes 
                    SaveDBbutton_Click(sender, e)
                Next
                ' Refreshes the status bar for whatever row is current once the view is empty.
                Aggiorna_Dati_Griglia()

                Me.Cursor = Cursors.Default

                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")
                REM
            End If
            REM 
            Me.Cursor = Cursors.Default
            REM
        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)
        End Try

    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click

        ' Only enables Save, so the user can write the navigator's deletion to the database.
        SaveDBbutton.Enabled = True

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        REM REPORT
        My.Settings.Anag_CORRENTI = "PERCORSI"
        ' The setting is assigned before the report form is shown, so its value is already set
        ' when that form opens.
        Anag_REPORT.Show()
        REM
    End Sub


    REM ========================================================================================================================================
    REM Gestione della selezione del grooup desiderato
    REM ========================================================================================================================================

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ' Filters the view to the group of the current row and enables the export of that group.
        Try
            REM
            Application.DoEvents()
            REM
            Me.Cursor = Cursors.WaitCursor
            REM
            Dim BGA_Query_temp As String
            REM
            Verifica_Modifiche_DataBASE()
            ' Offers to save edits first, because the reload replaces the dataset. The group value
            ' has its quotes doubled, so a group named A'B is sent as 'A''B'. LIKE with no '%'
            ' added compares against the whole value.
            BGA_Query_temp = "Select * From " & "ANAGRAFICA_PERCORSI" & " WHERE GRUPPO_PERCORSO LIKE '" & Replace(C1TrueDBGrid1.Columns("GRUPPO_PERCORSO").Value.ToString, "'", "''") & "' ORDER BY ID"
            Load_DataBASE(BGA_Query_temp)
            REM
            Aggiorna_Dati_Griglia()
            REM
            RibbonLabel4.Text = C1TrueDBGrid1.Columns("GRUPPO_PERCORSO").Value.ToString
            REM
            RibbonLabel3.Visible = True
            ' Shows the group name from the reloaded view. Only this handler makes the labels
            ' visible and enables the export button, while the Load handler and View All hide and
            ' disable them.
            RibbonLabel4.Visible = True

            REM Bottone export to Project 
            ToolStripButton5.Enabled = True

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        End Try

    End Sub


    REM ============================================================================================================
    REM Personalizzazioni per export singolo Group to project
    REM ============================================================================================================
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' Copies the current row's group into the project database, unless that database already
        ' holds rows for that group. The group is always read from whichever row is current when
        ' the button is clicked.
        Try

rem prima di esportare controllo la presenza di un project come primo stato di fatto 

            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                ' No project name in settings means there is no target database, so the export
                ' stops before opening any connection.
                MsgBox("Select a project to continue ...", vbExclamation, "Pelrerio Info")
                Exit Sub
            End If

rem -----------------------------------------------------------------
rem Controllo la presenza o meno di record in ORIGINE o DESTINAZIONE
rem -----------------------------------------------------------------

            Dim BGNK_PROJECT_connection As OleDbConnection
            Dim BGNK_PROJECT_dataset As DataSet
            ' The project database connection string is built from the folder, file and password
            ' held in settings.
            Dim SqlCmd As String = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            Application.DoEvents()
            ' The same group query as the display filter, but run against the project database to
            ' test whether the group already exists there.
            Dim BGA_Query_temp = " Select * From " & "ANAGRAFICA_PERCORSI" & " WHERE GRUPPO_PERCORSO LIKE '" & Replace(C1TrueDBGrid1.Columns("GRUPPO_PERCORSO").Value.ToString, "'", "''") & "' ORDER BY ID"
            BGNK_PROJECT_connection = New OleDb.OleDbConnection(SqlCmd)
            BGNK_PROJECT_connection.Open()
            BGNK_PROJECT_dataset = New DataSet
            Dim BGNK_PROJECT_dataadapter As New OleDbDataAdapter(BGA_Query_temp, BGNK_PROJECT_connection)
            ' The inner Finally closes the project connection even when Fill throws. The outer
            ' catch then reports the error.
            Try
                BGNK_PROJECT_dataadapter.Fill(BGNK_PROJECT_dataset, "ANAGRAFICA_PERCORSI")
            Finally
                BGNK_PROJECT_connection.Close()
            End Try

            ' Row count minus one, so -1 means the group is absent. Any other value means the
            ' group already exists, and the export stops to avoid copying the same group twice.
            Dim KKK As Integer = BGNK_PROJECT_dataset.Tables("ANAGRAFICA_PERCORSI").Rows.Count - 1

            If KKK <> -1 Then
                MsgBox("Existing GROUP in the current project system db  ...", vbExclamation, "Pelrerio Info")
                Exit Sub
            End If

rem -----------------------------------------------------------------
rem procediamo col trasferimento dei dati
rem -----------------------------------------------------------------

            Dim MAG_File_ORG As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Application.Info.DirectoryPath & "\" & "PELRERIO_ANAGRAFICA.accdb"
            ' The statement runs on the local registry database. It names the project file and a
            ' pwd inside brackets as the target database, so one INSERT ... SELECT copies the
            ' eight listed fields of every row whose GRUPPO_PERCORSO equals the group exactly. ID
            ' is not in the list, so the target database assigns its own.
            Dim MAG_Stringa As String

rem nel caso lo voglia fare per accodarlo senza sovrascriverlo
            MAG_Stringa = "INSERT INTO " & "[" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";pwd=DB_PASSWORD_PLACEHOLDER]" & "." & "ANAGRAFICA_PERCORSI" & " ( CODICE_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO, DESCRIZIONE_PERCORSO1, DESCRIZIONE_PERCORSO2, DESCRIZIONE_PERCORSO3, GRUPPO_PERCORSO, GRUPPO_PREFERITO ) SELECT ANAGRAFICA_PERCORSI.CODICE_PERCORSO, ANAGRAFICA_PERCORSI.DIMENSIONE_PERCORSO, ANAGRAFICA_PERCORSI.TIPO_PERCORSO, ANAGRAFICA_PERCORSI.DESCRIZIONE_PERCORSO1, ANAGRAFICA_PERCORSI.DESCRIZIONE_PERCORSO2, ANAGRAFICA_PERCORSI.DESCRIZIONE_PERCORSO3, ANAGRAFICA_PERCORSI.GRUPPO_PERCORSO , ANAGRAFICA_PERCORSI.GRUPPO_PREFERITO FROM " & "ANAGRAFICA_PERCORSI" & " WHERE (((" & "ANAGRAFICA_PERCORSI" & ".GRUPPO_PERCORSO)='" & Replace(C1TrueDBGrid1.Columns("GRUPPO_PERCORSO").Value.ToString, "'", "''") & "'));"

            Dim MAG_connection As OleDbConnection = New OleDbConnection(MAG_File_ORG)
            Dim MAG_command As OleDbCommand
            MAG_connection.Open()
            MAG_command = New OleDbCommand(MAG_Stringa, MAG_connection)
            ' The Finally closes the local connection whether or not the INSERT succeeds.
            Try
                MAG_command.ExecuteNonQuery()
            Finally
                MAG_connection.Close()
            End Try

            MsgBox("Group Successfully exported to the database project ... ", vbInformation + vbOKOnly, "Pelrerio Info")

            ' Disabled after a successful export so the same filtered group is not sent twice.
            ' Filtering by group again enables it.
            ToolStripButton5.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Cursor = Cursors.Default

            Dim CurrentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim EventError As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & CurrentMethod.Name & ")"
            MsgBox(EventError, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(EventError)

        End Try

    End Sub
End Class
