' Shows the ANAGRAFICA_FILI table in a C1TrueDBGrid, lets the user edit, filter, search, zoom and
' delete rows, and writes edits back through an OleDbDataAdapter whose INSERT, UPDATE and DELETE
' commands come from an OleDbCommandBuilder. Load_DataBASE is the single place that fills a
' DataSet and binds it through BindingSource1 to the grid, and the reset and F3/F4 search paths
' all go through it. The save paths (Update_DataBASE, Verifica_Modifiche_DataBASE,
' SaveDBbutton_Click) push pending DataSet changes through the adapter stored by the last
' successful load, so a load must succeed before any save runs. Zooming scales sizes captured once
' at form load, not the current sizes, and the layout file is written at close only at 100%. Two
' handlers copy rows of the table from a database file beside the program into the selected
' project database with INSERT INTO ... SELECT.
Imports System.Data.OleDb
Imports BGA_pdms.BGA_cry
Imports C1.C1Excel
Imports C1.Win.C1TrueDBGrid

Public Class PRJ_Anag_FILIevo
    ''' <summary>
    ''' These four fields are assigned by Load_DataBASE and read by every save path; until a load
    ''' has succeeded, BGA_dataset and BGA_dataadapter are Nothing and a save attempt raises an
    ''' error that the handler's message box reports.
    ''' </summary>
    Private BGA_connection As OleDbConnection
    Private BGA_dataadapter As OleDbDataAdapter
    Private BGA_dataset As DataSet
    Private BGA_builder As OleDbCommandBuilder
    Private BGA_connection_db2 As OleDbConnection
    Private BGA_dataadapter_db2 As OleDbDataAdapter
    Private BGA_dataset_db2 As DataSet
    Private BGA_builder_db2 As OleDbCommandBuilder
    Private QRY_STRING_Order As String = Nothing
    ''' <summary>
    ''' Row height, record selector width and font size of the grid as they were right after form
    ''' load, with the saved layout applied; BGA_Zoom multiplies these values, so repeated zooms do
    ''' not compound (80% then 120% gives 120% of the original, not 96%).
    ''' </summary>
    Private BGA_Zoom_rowHeight As Integer
    Private BGA_Zoom_recSelWidth As Integer
    Private BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' One Single per display column of split 0, in display order; BGA_Zoom reads entry i for
    ''' column i, so the number and order of display columns must match what was captured at load.
    ''' </summary>
    Private BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Replaces the grid's data with the result of QRY_STRING and records the query text in the
    ''' BGA_LastQRY setting. The command builder generates its write commands from this SELECT, so
    ''' later saves work only when the query reads one table and returns its key column, as the note
    ''' below requires; joined or computed results can still be shown but cannot be saved.
    ''' </summary>
    Public Sub Load_DataBASE(QRY_STRING As String)
        Try
            'Carica in memoria i dati del database
            'Chiamare questa Sub per qualsiasi REFRESH dei dati del DataBASE
            'IMPORTANTE: QUERY STRING DEVE ESSERE QUERY ATTIVA ADODC OPPURE UNA SOLA TABELLA 
            'COSI PUO ESSERE SINCRONIZZARE MODIFICHE DIRETTAMENTE NEL DATABASE
            '-----------------------------------------------
            My.Settings.BGA_LastQRY = QRY_STRING
            Dim SqlString As String = QRY_STRING
            ' A new connection is made on every call, opened only for Fill and closed at the end;
            ' DataAdapter.Update opens a closed connection on its own and closes it again, so the
            ' saves do not need it open.
            BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDbDataAdapter(SqlString, BGA_connection)
            ' The builder registers itself with the adapter at construction and supplies the
            ' INSERT, UPDATE and DELETE commands when Update runs; it is kept in BGA_builder next
            ' to the adapter it serves.
            Dim newBuilder As New OleDbCommandBuilder(newAdapter)
            ' The table name ANAGRAFICA_FILI given here is the DataMember and the name every
            ' Update call uses; renaming it in one place breaks binding or saving.
            newAdapter.Fill(newDataset, "ANAGRAFICA_FILI")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            ' BindingSource1 exposes the new table and SetDataBinding rebinds the grid to it, so
            ' the grid's columns and rows come from the freshly filled DataSet; the previous
            ' DataSet, with any unsaved edits, is no longer shown.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "ANAGRAFICA_FILI"
            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_FILI", True)
            BGA_connection.Close()
        Catch ex As Exception
            ' Any error in the load leaves the grid on its previous data; the text, with form and
            ' method name, goes to a message box and to the clipboard. The same reporting block is
            ' used by most handlers of this form.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the current cell in the ribbon: the cell's text becomes RibbonButton1's caption
    ''' (clicking it copies the text) and the labels show 1-based positions. Example: grid Row 0 and
    ''' Col 2 show as "Row 1" and "Col 3". It is called after loads and after keyboard or mouse
    ''' navigation.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            'aggiorna i dati inseriti nella cella definita dal cursore sulla griglia di db
            'IL PRIMO INDICE = LINEA; IL SECONDO INDICE = COLONNA
            RibbonButton1.Text = C1TrueDBGrid1.Item(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Saves without asking. EndEdit first commits the row the user is still editing into the
    ''' DataSet, otherwise that last edit would not count as a change. GetChanges returns Nothing
    ''' when no row is added, modified or deleted, so the adapter is called only when there is
    ''' something to write.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            ' Processes pending window messages before the wait cursor is shown and the save
            ' starts.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'Esegue la validazione ed effettua l'AGGIORNAMENTO del DataBASE 
            'SOLO PER LE MODIFICHE SULLA TABELLA PRINCIPALE
            'NON OPERA SU EVENTUALI TABELLE COLLEGATE (relazioni, D2, ...)
            BindingSource1.EndEdit()
            ' With AcceptChangesDuringUpdate each row written successfully is marked unchanged, so
            ' a later save does not send it again; rows that fail raise an error and stay pending.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                'Avvia la procedura di Update del DataBase Principale
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_FILI")
                ' The builder's generated UPDATE command is set explicitly on the adapter; being
                ' assigned after Update, it applies from the next Update call on.
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Same save as Update_DataBASE, but only after the user confirms with Yes (the default
    ''' button). It is called before closing, reloading and searching, which all replace or drop the
    ''' DataSet; on No the pending changes stay in the current DataSet and are lost when the next
    ''' Load_DataBASE replaces it.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            'Esegue la validazione ed effettua l'AGGIORNAMENTO del DataBASE 
            'SOLO PER LE MODIFICHE SULLA TABELLA PRINCIPALE
            'NON OPERA SU EVENTUALI TABELLE COLLEGATE (relazioni, D2, ...)
            Application.DoEvents()
            ' Committing the open edit before GetChanges makes a value typed into the current cell
            ' count as a modification for the question below.
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    'Avvia la procedura di Update del DataBase Principale
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_FILI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' On close, offers to save changes, then writes the grid layout to the same file that form
    ''' load reads. The layout is saved only when the 100% zoom item is checked, so the file always
    ''' holds unscaled sizes; saving at another zoom would make the next load take scaled sizes as
    ''' its 100% baseline.
    ''' </summary>
    Private Sub BasiCOD_Comuni_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            Verifica_Modifiche_DataBASE()

            'Memorizza il Layout della Griglia se è a zoom 100%
            If Zoom100.Checked = True Then
                'Memorizza il Layout della Griglia
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_FIL.Grd-01.xml")
            End If

            Me.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: the layout file is loaded before the data, and the zoom baseline is
    ''' captured only after both, so 100% means the restored layout's sizes. The print preview area
    ''' is set to the screen size divided by 1.25, i.e. 80%: on a 1920×1080 screen that is 1536×864.
    ''' The first load shows the whole table ordered by ID.
    ''' </summary>
    Private Sub BasiCOD_Comuni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            'Carica DB e Griglia
            '---------------------------------------------------------------------------
            'Imposta Binding per rendere visibili i dati al caricamento FORM
            C1TrueDBGrid1.DataSource = BindingSource1
            'Carica il Layout Iniziale (tabella delle variabili) 
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_FIL.Grd-01.xml")
            'Setup Zoom Griglia 100%
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            'Setup Area Visualizzaz. Griglia TrueDataBase
            C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)
            'Carica Db principale Form 
            Dim SqlString As String = "Select * From ANAGRAFICA_FILI ORDER BY ID"
            ' This call reports its own errors and does not rethrow, so the rest of the setup runs
            ' even if the table could not be read.
            Load_DataBASE(SqlString)

            'AGGIORNA LA RIGA DI COMANDI
            Aggiorna_Dati_Griglia()

            'Posiziona la Finestra nell'angolo del Desktop dell' APP
            '------------------------------------------------------------------------
            Dim lw As Integer = Me.Size.Width
            Dim hw As Integer = Me.Size.Height
            Dim x1w As Integer = 0
            Dim y1w As Integer = 0
            ' Width and height are read before docking is removed and set again after, so
            ' undocking does not change the size; the form is then placed at position (0,0).
            Me.Dock = DockStyle.None
            Me.Size = New System.Drawing.Size(lw, hw)
            Me.Location = New Point(x1w, y1w)

            'NASCONDE LE TOOLBAR DIMENSIONI CELLE
            DimW.Visible = False
            ' DimW and DimH are toolbars for cell dimensions; they start hidden.
            DimH.Visible = False

            'Setta VisualStyle Gridview
            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle

            'COSTRUZIONE DEL LAYOUT PER GESTIONE ZOOM AUTOMATICO GRIGLIA
            '-----------------------------------------------------------
            For Each dc As C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                'Carica l'array delle dimensioni colonna a ZOOM100 (risoluzione di progetto)
                BGA_Zoom_colWidths.Add(CSng(dc.Width))
            Next
            ' Baseline values for BGA_Zoom; they are read once, after the layout file and the
            ' visual style have been applied.
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size
            'FINE GESTIONE LAYOUT GRIGLIA
            '----------------------------------------------

            'NASCONDE RIBBON ZOOM
            RibbonLabel3.Visible = False
            ' Labels 3 and 4 start hidden; the view-all reset hides them again.
            RibbonLabel4.Visible = False

            'FINE
            '---------------------
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Scales the grid by pcnt from the load-time baseline, where 1 means 100%. Example at 0.8 with
    ''' baseline row height 20, selector width 17, font 9 and a column of 120: row height 16,
    ''' selector 13.6 rounded to 14, font 7.2, column 96.
    ''' </summary>
    Private Sub BGA_Zoom(pcnt As Single)
        Try
            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            ' A new Font is built from the current family and the scaled baseline size; this
            ' constructor gives regular style, so bold or italic set on the Normal style is not
            ' carried over.
            C1TrueDBGrid1.Styles("Normal").Font = New Drawing.Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)
            ' Column i gets baseline width i; if the grid now has more display columns than widths
            ' were captured, indexing the list fails and the error is shown.
            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CSng(BGA_Zoom_colWidths(i)) * pcnt
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Each zoom item checks itself and clears the other eight, so one level shows as checked, then
    ''' calls BGA_Zoom with its factor; the nine handlers differ only in the checked item and the
    ''' factor. Errors here show just the message, with a warning icon.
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
    ''' Factor 1 restores the baseline sizes exactly, and with this item checked the close handler
    ''' saves the layout file again.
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
            BGA_Zoom(1)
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

    ''' <summary>
    ''' Factor 2 doubles the baseline: a 120-wide column becomes 240 and a 9-point font 18 points.
    ''' </summary>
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
    ''' Resets the view: asks to save pending changes, clears and deactivates every column's filter
    ''' text, then reloads the whole table ordered by ID, undoing any F3/F4 search. Errors here are
    ''' not reported to the user.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Verifica_Modifiche_DataBASE()
            Me.Cursor = Cursors.WaitCursor
            ' Filter text is cleared on every column before the reload, so the new rows are not
            ' filtered by text left over from before.
            For indice As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(indice).FilterText = ""
                C1TrueDBGrid1.Columns(indice).FilterApplyText = False
            Next

            Dim SqlString As String = "Select * From ANAGRAFICA_FILI ORDER BY ID"
            Load_DataBASE(SqlString)
            '-------------------------
            RibbonLabel4.Text = "null"
            RibbonLabel3.Visible = False
            RibbonLabel4.Visible = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each click flips the filter dropdowns, with multi-select, on or off for all columns; attivo
    ''' is the opposite of the current check mark, and the check mark is set last so it matches what
    ''' the columns now show.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try
            Dim attivo As Boolean = Not ColumnFilterToolStripMenuItem.Checked
            Dim indice1 As Int32 = C1TrueDBGrid1.Columns.Count - 1
            For indice As Int32 = 0 To indice1
                If attivo Then
                    C1TrueDBGrid1.Columns(indice).FilterDropdown = True
                    C1TrueDBGrid1.Columns(indice).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(indice).FilterDropdown = False
                    C1TrueDBGrid1.Columns(indice).FilterMultiSelect = False
                End If
            Next
            ColumnFilterToolStripMenuItem.Checked = attivo
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            ' Hands the export to the grid's own ExportTo method, which works on the grid as it is
            ' currently displayed and filtered.
            C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing raises FormClosed, which offers to save and stores the layout at 100% zoom.
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Any cell value about to be committed enables Save; SaveDBbutton_Click disables it again
    ''' after a save that did not raise an error.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            'Abilita il bottone Save del DB solo se c'è stato un inserimento di dati
            SaveDBbutton.Enabled = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' F3 searches the current column, F4 every column; both act only without Alt and first offer
    ''' to save. In the text entered, '*' becomes '%', the OLE DB LIKE wildcard for any run of
    ''' characters, and each single quote is doubled so it stays inside the SQL literal. The result
    ''' replaces the grid's data through Load_DataBASE.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            Dim risultato_InputBox As String
            Dim campo, tabella As String
            Dim colonna As Integer
            'CERCA NELLE TABELLE ACCESS 
            If e.Alt = False And e.KeyCode = Keys.F3 Then    'cerca su colonna corrente
                ' The dialog is pre-filled with the current cell's text; DataField gives the table
                ' column behind the grid column, which becomes both the LIKE target and the sort
                ' key.
                Verifica_Modifiche_DataBASE()
                campo = " Search by column"
                tabella = "ANAGRAFICA_FILI"
                Dim valore_cella As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim campo_valore As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                colonna = C1TrueDBGrid1.Col
                risultato_InputBox = InputBox("Enter text to search for in the current field." & vbCrLf &
                                           vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf &
                                            vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf &
                                            vbCrLf, "Pelrerio Info", valore_cella)
                ' Example: entering ab* on column FILO builds WHERE [ANAGRAFICA_FILI.FILO] Like
                ' 'ab%' ORDER BY FILO. A lone * becomes '%', which matches every non-null value,
                ' so the table is only reordered by that field.
                risultato_InputBox = Replace(risultato_InputBox, "*", "%")
                ' InputBox returns an empty string on Cancel, and in VB an empty string equals
                ' Nothing, so Cancel or an empty entry leaves without reloading.
                If risultato_InputBox = Nothing Then Exit Sub
                risultato_InputBox = Replace(risultato_InputBox, "'", "''")
                Me.Cursor = Cursors.WaitCursor
                Dim stringa_cerca As String = "SELECT * FROM ANAGRAFICA_FILI WHERE [ANAGRAFICA_FILI." & campo_valore & "] Like '" & risultato_InputBox & "' " &
                                       "ORDER BY " & campo_valore
                ' After the reload, Update_DataBASE saves whatever is pending in the new DataSet
                ' and the ribbon is refreshed for the cell now current.
                Load_DataBASE(stringa_cerca)
                'AGGIORNA IL CONTENUTO DEL DATABASE IN SEGUITO ALLE MODIFICHE
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If

            ' F4 builds one LIKE test per grid column joined by OR, so a row matches when any
            ' column matches. Example with columns ID and FILO and input x*: WHERE
            ' [ANAGRAFICA_FILI.ID] LIKE 'x%' OR [ANAGRAFICA_FILI.FILO] LIKE 'x%' ORDER BY the
            ' current field.
            If e.Alt = False And e.KeyCode = Keys.F4 Then    'cerca un campo su tutte le colonne
                Verifica_Modifiche_DataBASE()
                campo = " Search all fields across all colums"
                tabella = "ANAGRAFICA_FILI"
                Dim valore_cella As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim campo_valore As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString 'prende il nome dei campi della tabella selezionata
                colonna = C1TrueDBGrid1.Col
                risultato_InputBox = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf &
                                           vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf &
                                            vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf &
                                            vbCrLf, "Pelrerio Info", valore_cella)
                risultato_InputBox = Replace(risultato_InputBox, "*", "%")
                If risultato_InputBox = Nothing Then Exit Sub
                risultato_InputBox = Replace(risultato_InputBox, "'", "''")
                Dim stringa_cerca As String = "SELECT * FROM ANAGRAFICA_FILI "
                stringa_cerca += "WHERE "   'apre stringa di ricerca

                ' Starts as Nothing; concatenating Nothing in VB acts as an empty string, so the
                ' first test is appended with nothing before it.
                Dim accoda_stringa As String = Nothing
                For index As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                    'se è l'ultima colonna della tabella non accode OR
                    If index = C1TrueDBGrid1.Columns.Count - 1 Then
                        ' The last column gets no trailing OR, and its trailing space separates
                        ' the condition from ORDER BY; any other column adds " OR " after its
                        ' test.
                        accoda_stringa = accoda_stringa & "[" & tabella & "." & C1TrueDBGrid1.Columns(index).DataField.ToString & "] LIKE '" & risultato_InputBox & "' "
                    Else
                        accoda_stringa = accoda_stringa & "[" & tabella & "." & C1TrueDBGrid1.Columns(index).DataField.ToString & "] LIKE '" & risultato_InputBox & "' OR "
                    End If
                Next

                ' Results are sorted by the column that was current when F4 was pressed.
                stringa_cerca += accoda_stringa + "ORDER BY " & campo_valore
                Load_DataBASE(stringa_cerca)
                'AGGIORNA IL CONTENUTO DEL DATABASE IN SEGUITO ALLE MODIFICHE
                Update_DataBASE()
                Aggiorna_Dati_Griglia()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the ribbon when a navigation key is released rather than pressed, so the grid has
    ''' already moved to the new cell when it is read.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            'AGGIORNA A OGNI AZIONE UP DI TASTO FRECCIA LA RIGA DI COMANDO
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or
                            e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                '---------------------
                Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub


    ''' <summary>
    ''' A mouse click can change the current cell, so the ribbon is refreshed here as well.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            'AGGIORNA I DATI DELLA GRIGLIA SELEZIONATA CON IL CLICK DEL MOUSE
            'NON SEMPRE SCATTA IL MOUSE-CLICK SE CI SONO FILTRI DISATTIVATI
            '-------------------------------------------------------------------
            Aggiorna_Dati_Griglia()
            'MEMORIZZA NEL RIBBON I DATI DELLA CELLA CORRENTE
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the cell text shown on RibbonButton1. The clipboard is cleared in every case, but
    ''' SetText is skipped for an empty caption because Clipboard.SetText rejects an empty string.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        'Putta il Testo nella Clipboard
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Same save as Update_DataBASE, plus disabling the Save button. The button is disabled only
    ''' when no error occurs, so after a failed save it stays enabled and pending rows remain for
    ''' another try.
    ''' </summary>
    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            'Esegue la validazione ed effettua l'AGGIORNAMENTO del DataBASE 
            'SOLO PER LE MODIFICHE SULLA TABELLA PRINCIPALE
            'NON OPERA SU EVENTUALI TABELLE COLLEGATE (relazioni, D2, ...)
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                'Avvia la procedura di Update del DataBase Principale
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_FILI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows the grid currently shows, after a question whose default is No. On Yes the
    ''' loop runs from -1 to Rows.Count - 2, i.e. Rows.Count passes; VB evaluates that bound once,
    ''' so deletions do not shorten the loop. Each pass moves to the first row, deletes it through
    ''' the grid and saves at once, so a failure stops the loop with earlier deletions already
    ''' written. Example: three visible rows give indexes -1, 0, 1 and three deletions.
    ''' </summary>
    Private Sub DeleteFilteredDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFilteredDataToolStripMenuItem.Click
        Try

            Application.DoEvents()
            Dim risposta As System.Windows.Forms.DialogResult = MessageBox.Show("Do you want to delete all filtered data ?", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Me.Cursor = Cursors.WaitCursor
            'CANCELLA I DATI FILTRATI
            '---------------------------

            If risposta = System.Windows.Forms.DialogResult.Yes Then
                'Cicla sulle RIGHE (0-based) Partendo da -1
                For index As Integer = -1 To C1TrueDBGrid1.Splits(0).Rows.Count - 2
                    'Muove la Riga Corrente
                    C1TrueDBGrid1.Row = 0
                    'APPLICA IL BOTTONE VIRTUALE DELETE EX-NAVIGATOR
                    C1TrueDBGrid1.Delete()
                    'APPLICA IL BOTTONE VIRTUALE SAVEDATABASE
                    SaveDBbutton_Click(sender, e)
                Next
                '----------------------
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                MsgBox("All data filtered deleted ... ", MsgBoxStyle.Information, "Zaldenix Info")
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub

    ''' <summary>
    ''' A delete from the binding navigator is a pending change like a cell edit, so Save is enabled
    ''' here too.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        SaveDBbutton.Enabled = True
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Records "FILI" in the Anag_CORRENTI setting before showing the report form's default
        ' instance.
        My.Settings.Anag_CORRENTI = "FILI"
        PRJ_Anag_REPORT.Show()
    End Sub

    ''' <summary>
    ''' Copies the code, wire and description columns into the project's ANAGRAFICA_FILI table. A
    ''' project must be selected; if the project table already has rows, the user must agree to
    ''' empty it, and declining stops without copying. The project connection string is built from
    ''' the folder, file name and password settings.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)
        Try
            '---------------------------
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If
            '---------------------------
            'SALVA I DATI DELLA TABELLA CORRENTE NEL DB DI SISTEMA
            Dim connectionstring As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            Dim connection As OleDbConnection
            Dim dataadapter As OleDbDataAdapter
            Dim dataset As DataSet
            Application.DoEvents()
            ' The project table is read only to count its rows.
            Dim SqlString As String = " Select * From ANAGRAFICA_FILI ORDER BY ID"
            connection = New OleDbConnection(connectionstring)
            connection.Open()
            dataset = New DataSet
            dataadapter = New OleDbDataAdapter(SqlString, connection)
            dataadapter.Fill(dataset, "ANAGRAFICA_FILI")
            'La TABELLA Sues DEVE ESSERE VUOTA, ALTRIMENTI DA ERRORE DI PK
            '------------------------------------------------------------------
            connection.Close()
            '------------------------
            If dataset.Tables("ANAGRAFICA_FILI").Rows.Count - 1 <> -1 Then
                If MessageBox.Show("Existing DATA in the current project system db, do you want to delete all DATA ...", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    Dim connectionstring2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
                    ' Removes every row of the project table with one statement, so the copy that
                    ' follows starts from an empty table.
                    Dim SqlString2 As String = "DELETE ANAGRAFICA_FILI.* FROM ANAGRAFICA_FILI;"
                    Dim connection2 As OleDbConnection = New OleDbConnection(connectionstring2)
                    Dim command2 As OleDbCommand
                    connection2.Open()
                    command2 = New OleDbCommand(SqlString2, connection2)
                    command2.ExecuteNonQuery()
                    connection2.Close()
                Else
                    Exit Sub
                End If
            End If
            '------------------------
            'AGGIORNA TABELLA RUN DB DI SISTEMA
            Dim DBSource1 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Application.Info.DirectoryPath & "\PELRERIO_ANAGRAFICA.accdb"
            ' The source is the ANAGRAFICA_FILI table in PELRERIO_ANAGRAFICA.accdb beside the
            ' program, read through this connection. The bracketed path in INSERT INTO names the
            ' project database as the target. Unsaved edits in the grid's DataSet are not part of
            ' the copy. ID is left out of the column list, so only code, wire and description are
            ' copied.
            Dim SqlString1 As String = "INSERT INTO [" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";pwd=DB_PASSWORD_PLACEHOLDER]." &
                "ANAGRAFICA_FILI ( CODICE_FILO, FILO, DESCRIZIONE ) SELECT ANAGRAFICA_FILI.CODICE_FILO, ANAGRAFICA_FILI.FILO, ANAGRAFICA_FILI.DESCRIZIONE FROM ANAGRAFICA_FILI ORDER BY ANAGRAFICA_FILI.ID "
            ' The INSERT runs on a connection to the program-side database, which is the source of
            ' the SELECT; the target database is the one named in brackets in the statement.
            Dim cn1 As OleDbConnection = New OleDbConnection(DBSource1)
            Dim cmd1 As OleDbCommand
            cn1.Open()
            cmd1 = New OleDbCommand(SqlString1, cn1)
            cmd1.ExecuteNonQuery()
            cn1.Close()
            ' The success message appears only after ExecuteNonQuery returns without an error.
            MsgBox("Data Successfully exported to the database project ... ", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(AA)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes in the project database only the rows whose CODICE_FILO begins with BR: they are
    ''' deleted there, then the BR rows of the program-side file are inserted. Other rows are not
    ''' touched, and no confirmation is asked. If the insert fails after the delete, the project
    ''' table is left without its BR rows.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        Try
            '---------------------------
            If String.IsNullOrEmpty(My.Settings.ProjectNAME) Then
                MsgBox("Select a project to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Exit Sub
            End If
            '---------------------------
            'SALVA I DATI DELLA TABELLA CORRENTE NEL DB DI SISTEMA
            Dim DBSource As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            Dim cn As OleDbConnection
            Dim cmd As OleDbCommand
            ' In Access SQL through OLE DB, % in LIKE matches any run of characters, so 'BR%'
            ' selects every code that starts with BR.
            Dim SqlString As String = "DELETE * FROM ANAGRAFICA_FILI WHERE ANAGRAFICA_FILI.CODICE_FILO Like 'BR%'; "
            cn = New OleDbConnection(DBSource)
            cn.Open()
            cmd = New OleDbCommand(SqlString, cn)
            cmd.ExecuteNonQuery()
            cn.Close()
            '------------------------
            'AGGIORNA TABELLA RUN DB DI SISTEMA
            DBSource = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Application.Info.DirectoryPath & "\PELRERIO_ANAGRAFICA.accdb"
            ' DBSource now points at the database beside the program, so the SELECT reads from
            ' that file while the bracketed path names the project database as the target; the
            ' same WHERE keeps the inserted set equal to the deleted one.
            SqlString = "INSERT INTO [" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";pwd=DB_PASSWORD_PLACEHOLDER]." &
                    "ANAGRAFICA_FILI ( CODICE_FILO, FILO, DESCRIZIONE ) SELECT ANAGRAFICA_FILI.CODICE_FILO, ANAGRAFICA_FILI.FILO, ANAGRAFICA_FILI.DESCRIZIONE FROM ANAGRAFICA_FILI WHERE (ANAGRAFICA_FILI.CODICE_FILO) Like 'BR%' ORDER BY ANAGRAFICA_FILI.ID "
            cn = New OleDbConnection(DBSource)
            cn.Open()
            cmd = New OleDbCommand(SqlString, cn)
            cmd.ExecuteNonQuery()
            cn.Close()
            MsgBox("Data Successfully exported to the database project ... ", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim AA = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            Clipboard.SetText(AA)
            MsgBox(AA, MsgBoxStyle.Critical, "DalroZo error information ...")
            ' Besides the message box and clipboard, this handler passes the error text, prefixed
            ' with "Error: ", to BGA_Event_MANAGEMENT.RegistrazioneEVENTO.
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & AA)  'EVENTO
        End Try
    End Sub

End Class
