Imports C1.Win.C1TrueDBGrid
Imports C1.C1Excel
''' <summary>
''' Form with two bound grids. The upper grid shows TABELLA_CAVI rows limited by a fixed
''' SEZIONE_CAVO pattern, and the lower grid lists ANAGRAFICA_CAVI entries. The user picks a row in
''' each grid and copies the lower grid's cable type fields onto matching upper-grid rows, matched
''' either by equal NOTE_CAVO or row by row by CAVO. The upper grid is then reloaded. Both loaders
''' share one set of connection, adapter, dataset and builder fields, so the loader called last owns
''' them. F3 and F4 in either grid rebuild the grid's query as a text search.
''' </summary>
Public Class PRJ_Anag_CAVI_NULLI

    'Dichiarazione delle variabili di connessione al databases
    Private TORMEDOR_connection As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Shared by Load_DataBASE and Load_DataBASE_ANAG, together with the connection, dataset and
    ''' builder fields. Each load replaces all four, so Update_DataBASE and
    ''' Verifica_Modifiche_DataBASE work on whichever table was loaded last. After form load that is
    ''' ANAGRAFICA_CAVI, because the ANAG load runs second.
    ''' </summary>
    Private TORMEDOR_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Private TORMEDOR_dataset As System.Data.DataSet
    ''' <summary>
    ''' When Update runs, the builder derives INSERT, UPDATE and DELETE commands from the adapter's
    ''' SELECT text. This needs the selected table to expose a primary or unique key.
    ''' </summary>
    Private TORMEDOR_builder As System.Data.OleDb.OleDbCommandBuilder
    Private TORMEDOR_connection_db2 As System.Data.OleDb.OleDbConnection
    Private TORMEDOR_dataadapter_db2 As System.Data.OleDb.OleDbDataAdapter
    Private TORMEDOR_dataset_db2 As System.Data.DataSet
    Private TORMEDOR_builder_db2 As System.Data.OleDb.OleDbCommandBuilder

    Private QRY_STRING_Order As String = Nothing
    ''' <summary>
    ''' Unscaled grid metrics, captured once at the end of form load after the layout file and data
    ''' are applied. TORMEDOR_Zoom always multiplies these base values, never the current ones, so
    ''' repeated zooms don't compound. Example: base row height 20, zoom 150 then 50, gives 30 then
    ''' 10, not 15.
    ''' </summary>
    Private TORMEDOR_Zoom_rowHeight As Integer
    Private TORMEDOR_Zoom_recSelWidth As Integer
    Private TORMEDOR_Zoom_fontSize As Single
    ''' <summary>
    ''' Base width of each display column of the first split, stored as Single in display-column
    ''' order. TORMEDOR_Zoom reads entry i for display column i, so the list must hold at least as
    ''' many entries as the grid has display columns when zoom runs.
    ''' </summary>
    Private TORMEDOR_Zoom_colWidths As New ArrayList
    '-------------------------------------------------------------------
    ' ELENCA LE MODIFICHE ESEGUITE AL DATABASE SECONDO IL QUERY_STRING
    '-------------------------------------------------------------------
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try

            ' Stored before the query runs, so a query that then fails is still recorded as the
            ' last one.
            My.Settings.TORMEDOR_LastQRY = QRY_STRING


            Dim m_str_SQL As String = QRY_STRING
            TORMEDOR_connection = New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection.Open()
            ' A new DataSet on every call drops any unsaved edits held by the previous one.
            TORMEDOR_dataset = New DataSet
            TORMEDOR_dataadapter = New OleDb.OleDbDataAdapter(m_str_SQL, TORMEDOR_connection)
            TORMEDOR_builder = New System.Data.OleDb.OleDbCommandBuilder(TORMEDOR_dataadapter)
            ' This table name must match the DataMember and SetDataBinding names below and the
            ' name that Update_DataBASE passes to the adapter.
            TORMEDOR_dataadapter.Fill(TORMEDOR_dataset, "TABELLA_CAVI")
            BindingSource1.DataSource = TORMEDOR_dataset
            BindingSource1.DataMember = "TABELLA_CAVI"
            Me.C1TrueDBGrid1.DataSource = BindingSource1
            ' SetDataBinding with True as the last argument keeps the grid's current columns, as
            ' restored from the layout file, instead of regenerating them from the data.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_CAVI", True)
            ' The rows are already in the dataset, so the connection can be closed here. The
            ' adapter opens and closes a closed connection itself when Update runs later.
            TORMEDOR_connection.Close()

            ' blocca tutte le colonne della tabella
            Dim i As Integer
            ' Locking every display column stops in-grid editing. Changes reach the database only
            ' through the apply commands, which write with their own commands.
            For i = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Locked = True
            Next

        Catch ex As Exception
            ' Covers the case where Open succeeded and Fill failed. Closing an already closed
            ' connection does nothing.
            If TORMEDOR_connection IsNot Nothing Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            ' A StackFrame built with no arguments describes the method that creates it, so
            ' GetMethod.Name puts this method's name, e.g. "Load_DataBASE", into the message.
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            ' Clipboard.SetText rejects an empty string, but ErrMessage always holds at least the
            ' parentheses and form name, so the call has text to set.
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Load_DataBASE, but fills a table named ANAGRAFICA_CAVI and binds C1TrueDBGrid2
    ''' through BindingSource2. It overwrites the same shared connection, adapter, dataset and
    ''' builder fields, replacing whatever Load_DataBASE set up.
    ''' </summary>
    Public Sub Load_DataBASE_ANAG(ByVal QRY_STRING As String)
        Try

            ' This setting is shared with Load_DataBASE, so it holds the query of whichever grid
            ' was loaded most recently.
            My.Settings.TORMEDOR_LastQRY = QRY_STRING


            Dim m_str_SQL As String = QRY_STRING
            TORMEDOR_connection = New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection.Open()
            TORMEDOR_dataset = New DataSet
            TORMEDOR_dataadapter = New OleDb.OleDbDataAdapter(m_str_SQL, TORMEDOR_connection)
            TORMEDOR_builder = New System.Data.OleDb.OleDbCommandBuilder(TORMEDOR_dataadapter)
            TORMEDOR_dataadapter.Fill(TORMEDOR_dataset, "ANAGRAFICA_CAVI")
            BindingSource2.DataSource = TORMEDOR_dataset
            BindingSource2.DataMember = "ANAGRAFICA_CAVI"
            Me.C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.SetDataBinding(BindingSource2, "ANAGRAFICA_CAVI", True)
            TORMEDOR_connection.Close()

            ' blocca tutte le colonne della tabella
            Dim i As Integer
            ' The lower grid is locked too; its current row is only read, as the source for the
            ' apply commands.
            For i = 0 To C1TrueDBGrid2.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid2.Splits(0).DisplayColumns(i).Locked = True
            Next

        Catch ex As Exception
            If TORMEDOR_connection IsNot Nothing Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current cell of C1TrueDBGrid1 into the ribbon button text and shows its position
    ''' counted from 1. The grid's Row and Col count from 0, so Row 0, Col 2 displays "Row 1" and
    ''' "Col 3". Called after navigation keys, clicks and reloads. With no rows the cell read throws
    ''' and the catch reports it.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            ' The button text doubles as a clipboard source: RibbonButton1_Click copies whatever
            ' is shown here.
            Me.RibbonButton1.Text = (C1TrueDBGrid1.Item(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString)
            Me.RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            Me.RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub
    ' ESEGUI UPDATE DATABASE
    '-------------------------------------------------------------------
    Sub Update_DataBASE()
        Try
            ' ESEGUI UPDATE DATABASE
            Application.DoEvents()
            ' The wait cursor is reset both on success and in the catch, so it never stays on
            ' after this method.
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit pushes a cell still being edited into the dataset; without it GetChanges
            ' would miss that last edit.
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row was added, modified or deleted, so the
            ' adapter is not called for an unchanged dataset.
            If Not IsNothing(TORMEDOR_dataset.GetChanges()) Then
                ' With AcceptChangesDuringUpdate set, each row written successfully is marked
                ' Unchanged, so a later GetChanges does not send it again.
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_CAVI")
                TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------
    ' VERIFICA SE il database E' STATO MODIFICATO E CHIEDI SE VUOI SALVARE LE MODIFICHE
    '-----------------------------------------------------------------------------------

    Sub Verifica_Modifiche_DataBASE()
        Try

            ' ESEGUI UPDATE DATABASE
            Application.DoEvents()
            BindingSource1.EndEdit()

            If Not IsNothing(TORMEDOR_dataset.GetChanges()) Then
                ' Button1 (Yes) is the default, so pressing Enter saves.
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) =
                        DialogResult.Yes Then
                    TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                    TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_CAVI")
                    TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
                End If
            End If


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------
    ' FUNZIONE GENERALE CHE CALCOLA LE DIMENSIONI DELLE CELLE IN BASE ALLO ZOOM
    '-----------------------------------------------------------------------------------
    Private Sub TORMEDOR_Zoom(ByVal pcnt As Single)
        Try

            ' RowHeight and RecordSelectorWidth are integers, so the scaled Single is rounded when
            ' assigned.
            C1TrueDBGrid1.RowHeight = TORMEDOR_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = TORMEDOR_Zoom_recSelWidth * pcnt
            ' A new Font is built because a Font's size can't be changed in place. The family is
            ' kept and only the size scales.
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, TORMEDOR_Zoom_fontSize * pcnt)

            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' If the grid has more display columns than the stored width list, the index runs
                ' past the list and throws. The catch then reports it, with the earlier columns
                ' already resized.
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CSng(TORMEDOR_Zoom_colWidths(i)) * pcnt
            Next

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------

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

            TORMEDOR_Zoom(0.5)

        Catch ex As Exception
            ' The zoom handlers report only the bare message, with an exclamation icon, unlike the
            ' form-and-method message used elsewhere.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 60 percent: base row height 20 becomes 12 and a base column width of 100 becomes 60.
    ''' </summary>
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

            TORMEDOR_Zoom(0.6)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 70 percent: a base column width of 100 becomes 70 and base font 10 becomes 7.
    ''' </summary>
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

            TORMEDOR_Zoom(0.7)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 80 percent: base row height 20 becomes 16 and a base column width of 100 becomes 80.
    ''' </summary>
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

            TORMEDOR_Zoom(0.8)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 90 percent: a base column width of 100 becomes 90 and base font 10 becomes 9.
    ''' </summary>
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

            TORMEDOR_Zoom(0.9)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 100 percent restores the captured base sizes. It is the only level at which closing the form
    ''' saves the upper grid's layout.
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

            TORMEDOR_Zoom(1)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 120 percent: base row height 20 becomes 24 and a base column width of 100 becomes 120.
    ''' </summary>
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

            TORMEDOR_Zoom(1.2)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 150 percent: base row height 20 becomes 30 and base font 10 becomes 15.
    ''' </summary>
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

            TORMEDOR_Zoom(1.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 200 percent doubles every base value: row height 20 becomes 40 and a base column width of
    ''' 100 becomes 200.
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

            TORMEDOR_Zoom(2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

   
    ''' <summary>
    ''' Clears every column filter on the upper grid and reloads it with the default query used at
    ''' form load. This brings back rows hidden by a filter drop-down or by an F3/F4 search.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                ' An empty FilterText with FilterApplyText off removes that column's filter before
                ' the reload.
                Me.C1TrueDBGrid1.Columns(i).FilterText = ""
                Me.C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next

            Dim QRY_STRING As String

            ' Same base query as form load and the apply commands. Every TABELLA_CAVI load in this
            ' form keeps this SEZIONE_CAVO restriction.
            QRY_STRING = "Select * From TABELLA_CAVI WHERE SEZIONE_CAVO LIKE '.....' "

            Load_DataBASE(QRY_STRING)
            Me.Cursor = Cursors.Default

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the filter drop-downs on every upper-grid column. The new state is the opposite of
    ''' the menu item's Checked value before the click. Checked is set inside the loop, so with zero
    ''' columns the item keeps its old state.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click
        Try

            Dim filterOn As Boolean = Not Me.ColumnFilterToolStripMenuItem.Checked
            For i As Integer = 0 To Me.C1TrueDBGrid1.Columns.Count - 1 Step 1
                If filterOn = True Then
                    Me.C1TrueDBGrid1.Columns(i).FilterDropdown = True
                    ' FilterMultiSelect lets several values be ticked in one column's drop-down.
                    Me.C1TrueDBGrid1.Columns(i).FilterMultiSelect = True
                    Me.ColumnFilterToolStripMenuItem.Checked = True
                Else
                    Me.C1TrueDBGrid1.Columns(i).FilterDropdown = False
                    Me.C1TrueDBGrid1.Columns(i).FilterMultiSelect = False
                    Me.ColumnFilterToolStripMenuItem.Checked = False
                End If

            Next


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Closing raises FormClosed, which writes the grid layout files.
            Me.Close()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try

            ' Only navigation keys refresh the status; other keys are ignored. KeyUp is used so
            ' the grid has already moved to its new cell when the status is read.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
                Aggiorna_Dati_Griglia()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            ' Runs after the click has moved the current cell, so the status shows the clicked
            ' cell.
            Aggiorna_Dati_Griglia()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub
   
    '-----------------------
    Private Sub RibbonButton1_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButton1.Click
        ' Clear runs first, so an empty button text leaves the clipboard empty rather than holding
        ' older text. SetText rejects an empty string, hence the check.
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' Binds and loads both grids, sizes the form and splitter panel, applies the visual style,
    ''' then records the zoom base values. The order matters. Each layout file is applied before its
    ''' data, so the held columns keep it. The zoom bases are taken last, so they reflect the loaded
    ''' layout and data.
    ''' </summary>
    Private Sub PRJ_Anag_CAVI_NULLI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Me.C1TrueDBGrid1.DataSource = BindingSource1


            ' Restores the column layout saved by FormClosed. The file sits in the application
            ' directory and is written back only at 100 percent zoom.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_CAV_NUL.Grd-01.xml")

            'Impostiamo la possibilità di zoomare al 100 % gli elaborati
            Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' The print preview window is the screen size divided by 1.25, e.g. a 1920 by 1080
            ' screen gives 1536 by 864.
            Me.C1TrueDBGrid1.PreviewInfo.Size = New Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            Dim QRY_STRING As String

            QRY_STRING = "Select * From TABELLA_CAVI WHERE SEZIONE_CAVO LIKE '.....' "


            ' The upper grid loads first, so the shared adapter fields briefly hold TABELLA_CAVI.
            Load_DataBASE(QRY_STRING)
            ' Shows the first cell of the freshly loaded grid in the status controls.
            Aggiorna_Dati_Griglia()

            ' ---------------------------------
            Me.C1TrueDBGrid2.DataSource = BindingSource2
            ' The lower grid gets its own layout file, which is saved on close at every zoom
            ' level.
            C1TrueDBGrid2.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_CAV_NUL.Grd-02.xml")
            QRY_STRING = "Select * From ANAGRAFICA_CAVI ORDER BY ID"
            ' Loaded second, so after form load the shared adapter, dataset and builder fields
            ' hold ANAGRAFICA_CAVI.
            Load_DataBASE_ANAG(QRY_STRING)
            ' This call still reads C1TrueDBGrid1, so it only refreshes the upper grid's status.
            Aggiorna_Dati_Griglia()
            ' ---------------------------------

            Dim width As Integer = Me.Size.Width
            ' The size is read before undocking and written back after, so setting Dock to None
            ' keeps the current size. The form then moves to the top-left corner.
            Dim height As Integer = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New Size(width, height)
            Me.Location = New Point(0, 0)

            ' manage size of form for  OPERATOR_dataview
            Dim WidthMonitor = SystemInformation.PrimaryMonitorSize.Width
            Dim WidthMonitor_CM As Integer = WidthMonitor * 15 / 567 / 2.54

            ' provo a gestire la dimensione del form per il grid deglki operatori                
            C1SplitterPanel1.Height = Me.ClientSize.Height / 3 * 2

            ' nascondi gli indicatori di dimensioni delle righe / colonne
            Me.DimW.Visible = False
            Me.DimH.Visible = False

            ' ###############################################################
            ' ###############################################################
            Me.C1TrueDBGrid1.VisualStyle = My.Settings.TORMEDOR_VisualStyle
            ' Both grids take the visual style stored in settings.
            Me.C1TrueDBGrid2.VisualStyle = My.Settings.TORMEDOR_VisualStyle

            For Each DispCol As C1.Win.C1TrueDBGrid.C1DisplayColumn In Me.C1TrueDBGrid1.Splits(0).DisplayColumns
                ' Widths are captured after the layout and data loads, in display-column order, so
                ' entry i of the list belongs to display column i in TORMEDOR_Zoom.
                TORMEDOR_Zoom_colWidths.Add(CSng(DispCol.Width))
            Next

            ' Base row height, selector width and font size, taken from the loaded layout at this
            ' moment.
            TORMEDOR_Zoom_rowHeight = Me.C1TrueDBGrid1.RowHeight
            TORMEDOR_Zoom_recSelWidth = Me.C1TrueDBGrid1.RecordSelectorWidth
            TORMEDOR_Zoom_fontSize = Me.C1TrueDBGrid1.Styles("Normal").Font.Size
            ' ###############################################################
            ' ###############################################################

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the grid layouts. The lower grid is always saved; the upper grid is saved only at 100
    ''' percent zoom.
    ''' </summary>
    Private Sub PRJ_Anag_CAVI_NULLI_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            For i = 0 To Application.OpenForms.Count - 1
                Select Case Application.OpenForms().Item(i).Name.ToString
                    Case "MDIParent1"                           ' Non aggiornare i dati di MDI Perent
                    Case Else
                End Select
            Next i
            '-----------------------------------------------------------------

            If Zoom100.Checked Then
                ' Saving at another zoom would store scaled sizes. The next load would take those
                ' as its base and scale them again.
                Me.C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_CAV_NUL.Grd-01.xml")
            End If
            Me.C1TrueDBGrid2.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_CAV_NUL.Grd-02.xml")
            Me.Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' F3 searches the current column of the lower grid and F4 searches all of its columns. Either
    ''' way the grid is reloaded through Load_DataBASE_ANAG, sorted by the current column. Alt+F3
    ''' and Alt+F4 are ignored.
    ''' </summary>
    Private Sub C1TrueDBGrid2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid2.KeyDown
        Try

            Dim Search_String As String
            Dim Current_text As String
            Dim Current_field As String
            Dim QRY_STRING_Order As String
            Dim current_col As Integer

            If (e.Alt = False And e.KeyCode() = Keys.F3) Then

                ' The current cell's text is offered as the default answer in the search box.
                Current_text = Me.C1TrueDBGrid2.Columns(Me.C1TrueDBGrid2.Col).Value.ToString
                Current_field = Me.C1TrueDBGrid2.Columns(Me.C1TrueDBGrid2.Col).DataField.ToString
                current_col = Me.C1TrueDBGrid2.Col

                Search_String = InputBox("Enter text to search for in the current field." & vbCrLf & _
                "" & vbCrLf & _
                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                "" & vbCrLf & _
                "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                "" & vbCrLf, _
                "Pelrerio Info", Current_text)
                ' '*' becomes the LIKE wildcard '%', and single quotes are then doubled so the
                ' text stays inside the quoted literal. Example: "AB*" becomes "AB%" and "O'R"
                ' becomes "O''R". A lone "*" becomes "%", which matches every non-null value and
                ' so reloads the whole table ordered by the column.
                Search_String = Replace(Search_String, "*", "%")
                Search_String = Replace(Search_String, "'", "''")

                ' InputBox returns an empty string on Cancel, and VB compares an empty string
                ' equal to Nothing. So Cancel or blank input leaves the grid unchanged.
                If (Search_String = Nothing) Then
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor


                ' Example with current field CODICE_CAVO and input "AB*": WHERE
                ' [ANAGRAFICA_CAVI.CODICE_CAVO] Like 'AB%' ORDER BY CODICE_CAVO. The field name
                ' comes from the column's DataField; only the search text comes from the user.
                QRY_STRING_Order = "SELECT * FROM ANAGRAFICA_CAVI " & _
                                                        "WHERE [ANAGRAFICA_CAVI." + Current_field + "] Like '" + Search_String + "' " & _
                                                        "ORDER BY " + Current_field

                Load_DataBASE_ANAG(QRY_STRING_Order)


                Me.Cursor = Cursors.Default

            End If
            If (e.Alt = False And e.KeyCode() = Keys.F4) Then

                Current_text = Me.C1TrueDBGrid2.Columns(Me.C1TrueDBGrid2.Col).Value.ToString
                Current_field = Me.C1TrueDBGrid2.Columns(Me.C1TrueDBGrid2.Col).DataField.ToString
                current_col = Me.C1TrueDBGrid2.Col

                Search_String = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & _
                    "" & vbCrLf & _
                    "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                    "" & vbCrLf & _
                    "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                    "" & vbCrLf, _
                    "Pelrerio Info", Current_text)
                Search_String = Replace(Search_String, "*", "%")
                Search_String = Replace(Search_String, "'", "''")

                If (Search_String = Nothing) Then
                    Exit Sub
                End If


                QRY_STRING_Order = "SELECT * FROM ANAGRAFICA_CAVI "
                QRY_STRING_Order += "WHERE "

                Dim CampoWHERE As String
                CampoWHERE = Nothing
                ' Builds one LIKE per column joined by OR, with no OR after the last. For columns
                ' A, B, C and "x%" it gives [ANAGRAFICA_CAVI.A] LIKE 'x%' OR [ANAGRAFICA_CAVI.B]
                ' LIKE 'x%' OR [ANAGRAFICA_CAVI.C] LIKE 'x%'. A row is kept when any column
                ' matches.
                For i As Integer = 0 To Me.C1TrueDBGrid2.Columns.Count - 1
                    If (i = Me.C1TrueDBGrid2.Columns.Count - 1) Then
                        CampoWHERE += "[ANAGRAFICA_CAVI." + Me.C1TrueDBGrid2.Columns(i).DataField.ToString + "] LIKE '" + Search_String + "' "
                    Else
                        CampoWHERE += "[ANAGRAFICA_CAVI." + Me.C1TrueDBGrid2.Columns(i).DataField.ToString + "] LIKE '" + Search_String + "' OR "
                    End If
                Next
                ' The ORDER BY uses the column that was current when F4 was pressed.
                QRY_STRING_Order += CampoWHERE + "ORDER BY " + Current_field

                Load_DataBASE_ANAG(QRY_STRING_Order)

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    Private Sub C1TrueDBGrid2_Click(sender As Object, e As System.EventArgs) Handles C1TrueDBGrid2.Click

    End Sub

    Private Sub C1TrueDBGrid1_Click(sender As Object, e As System.EventArgs) Handles C1TrueDBGrid1.Click
       
    End Sub

    ''' <summary>
    ''' Same F3/F4 search for the upper grid, reloading through Load_DataBASE. Every built query
    ''' also keeps the SEZIONE_CAVO restriction used by the default load.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try

            Dim Search_String As String
            Dim Current_text As String
            Dim Current_field As String
            Dim QRY_STRING_Order As String
            Dim current_col As Integer

            If (e.Alt = False And e.KeyCode() = Keys.F3) Then

                Current_text = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value.ToString
                Current_field = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).DataField.ToString
                current_col = Me.C1TrueDBGrid1.Col

                Search_String = InputBox("Enter text to search for in the current field." & vbCrLf & _
                "" & vbCrLf & _
                "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                "" & vbCrLf & _
                "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                "" & vbCrLf, _
                "Pelrerio Info", Current_text)
                Search_String = Replace(Search_String, "*", "%")
                Search_String = Replace(Search_String, "'", "''")

                If (Search_String = Nothing) Then
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor


                ' The extra AND keeps the fixed SEZIONE_CAVO restriction, so a search never shows
                ' rows outside it.
                QRY_STRING_Order = "SELECT * FROM TABELLA_CAVI " & _
                                                        "WHERE [TABELLA_CAVI." + Current_field + "] Like '" + Search_String + "' " & _
                                                        "AND [TABELLA_CAVI.SEZIONE_CAVO] Like '.....' " & _
                                                        "ORDER BY " + Current_field

                Load_DataBASE(QRY_STRING_Order)

                Me.Cursor = Cursors.Default

            End If
            If (e.Alt = False And e.KeyCode() = Keys.F4) Then

                Current_text = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).Value.ToString
                Current_field = Me.C1TrueDBGrid1.Columns(Me.C1TrueDBGrid1.Col).DataField.ToString
                current_col = Me.C1TrueDBGrid1.Col

                Search_String = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & _
                    "" & vbCrLf & _
                    "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                    "" & vbCrLf & _
                    "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                    "" & vbCrLf, _
                    "Pelrerio Info", Current_text)
                Search_String = Replace(Search_String, "*", "%")
                Search_String = Replace(Search_String, "'", "''")

                If (Search_String = Nothing) Then
                    Exit Sub
                End If


                QRY_STRING_Order = "SELECT * FROM TABELLA_CAVI "
                QRY_STRING_Order += "WHERE "

                Dim CampoWHERE As String
                CampoWHERE = Nothing
                For i As Integer = 0 To Me.C1TrueDBGrid1.Columns.Count - 1
                    If (i = Me.C1TrueDBGrid1.Columns.Count - 1) Then
                        CampoWHERE += "[TABELLA_CAVI." + Me.C1TrueDBGrid1.Columns(i).DataField.ToString + "] LIKE '" + Search_String + "' "
                    Else
                        CampoWHERE += "[TABELLA_CAVI." + Me.C1TrueDBGrid1.Columns(i).DataField.ToString + "] LIKE '" + Search_String + "' OR "
                    End If
                Next
                ' The parentheses around the OR list are required. AND binds tighter than OR, so
                ' without them the SEZIONE_CAVO condition would apply only to the last column's
                ' LIKE. A match in any other column would then bring in rows outside the
                ' restriction.
                QRY_STRING_Order += "(" + CampoWHERE + ") AND [TABELLA_CAVI.SEZIONE_CAVO] LIKE '.....' " + "ORDER BY " + Current_field

                Load_DataBASE(QRY_STRING_Order)

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    
    ''' <summary>
    ''' Copies the cable type of the lower grid's current row onto every TABELLA_CAVI row whose
    ''' NOTE_CAVO equals the upper grid's current note. If a lookup finds that cable code missing,
    ''' it is first added to ANAGRAFICA_CAVI. The upper grid is reloaded afterwards. The dialog's
    ''' default button is No.
    ''' </summary>
    Private Sub ApplyForEqual3DCableNoteToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ApplyForEqual3DCableNoteToolStripMenuItem.Click
        Try
            ' Read before the dialog, so the prompt names the exact note that will be matched.
            Dim cable_note = Me.C1TrueDBGrid1.Columns("NOTE_CAVO").Value.ToString
            If MessageBox.Show("Do you want apply current Cable Type (C.Evo db System) to cable with 3D Note: '" & cable_note & "' ?", "Pelrerio Info", MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################
                Dim TORMEDOR_strConn_pjt As String = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                                 "Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & _
                                 ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
                ' The lookup uses a connection string built from the project folder and file
                ' settings. The insert and update below use TORMEDOR_PRJ_strConn instead.
                Dim TORMEDOR_connection_pjt As New OleDb.OleDbConnection(TORMEDOR_strConn_pjt)
                TORMEDOR_connection_pjt.Open()
                ' OLE DB parameters are positional: each '?' takes the next added parameter,
                ' whatever name is passed to AddWithValue.
                Dim ANAGRAFICA_qry As String = "SELECT * FROM ANAGRAFICA_CAVI WHERE CODICE_CAVO = ?"
                Dim ANAGRAFICA_sel As New OleDb.OleDbCommand(ANAGRAFICA_qry, TORMEDOR_connection_pjt)
                ANAGRAFICA_sel.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString)
                Dim ANAGRAFICA_dset As New DataSet
                Dim ANAGRAFICA_adapter As New OleDb.OleDbDataAdapter(ANAGRAFICA_sel)
                ' The rows come from ANAGRAFICA_CAVI but are filled into a table named
                ' TABELLA_CAVI. That name is used only for the row count below.
                ANAGRAFICA_adapter.Fill(ANAGRAFICA_dset, "TABELLA_CAVI")
                TORMEDOR_connection_pjt.Close()

                ' Count - 1 = -1 holds only when the lookup returned zero rows, i.e. the cable
                ' code is absent.
                If ANAGRAFICA_dset.Tables("TABELLA_CAVI").Rows.Count - 1 = -1 Then
                    ' insert a new cable type in db system
                    Dim insert_cmd As String
                    insert_cmd = "INSERT INTO ANAGRAFICA_CAVI ( CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO, " & _
                                                    "DESCRIZIONE_CAVO1, DESCRIZIONE_CAVO2, DESCRIZIONE_CAVO3, GRUPPO_CAVO, GRUPPO_PREFERITO )" & vbCrLf & _
                                                    "VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ? );"

                    Dim TORMEDOR_connection_ana As New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    TORMEDOR_connection_ana.Open()
                    Dim TORMEDOR_cmd As New System.Data.OleDb.OleDbCommand(insert_cmd, TORMEDOR_connection_ana)
                    ' The ten values are added in the same order as the ten columns in the INSERT
                    ' list. Reordering either one shifts every value into the wrong column.
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("SEZIONE_CAVO").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("TIPO_CAVO").Value.ToString)
                    ' DIAMETRO_CAVO is passed without ToString, so the parameter type follows the
                    ' cell value rather than being forced to text.
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DIAMETRO_CAVO").Value)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_FILO").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO1").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO2").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO3").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("GRUPPO_CAVO").Value.ToString)
                    TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("GRUPPO_PREFERITO").Value.ToString)
                    TORMEDOR_cmd.ExecuteNonQuery()
                    TORMEDOR_connection_ana.Close()
                End If

                ' update cable 3D data
                Dim update_cmd As String
                ' Sets the five cable type fields on every row that shares the note. This can be
                ' several rows or none.
                update_cmd = "Update TABELLA_CAVI Set TABELLA_CAVI.CODICE_CAVO = ?, " & vbCrLf & _
                                    "TABELLA_CAVI.SEZIONE_CAVO = ?, " & vbCrLf & _
                                    "TABELLA_CAVI.TIPO_CAVO = ?, " & vbCrLf & _
                                    "TABELLA_CAVI.DIAMETRO_CAVO = ?, " & vbCrLf & _
                                    "TABELLA_CAVI.CODICE_FILO = ?" & vbCrLf & _
                                    "WHERE(((TABELLA_CAVI.NOTE_CAVO) = ?));"

                Dim TORMEDOR_connection_cav As New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                TORMEDOR_connection_cav.Open()
                Dim TORMEDOR_cmd_now As New System.Data.OleDb.OleDbCommand(update_cmd, TORMEDOR_connection_cav)
                TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString)
                TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("SEZIONE_CAVO").Value.ToString)
                TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("TIPO_CAVO").Value.ToString)
                TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DIAMETRO_CAVO").Value)
                TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_FILO").Value.ToString)
                ' The sixth parameter fills the WHERE placeholder, which comes after the five SET
                ' values.
                TORMEDOR_cmd_now.Parameters.AddWithValue("?", cable_note)
                TORMEDOR_cmd_now.ExecuteNonQuery()
                TORMEDOR_connection_cav.Close()
                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################
                ' #########################################################################################################################


                Dim QRY_STRING As String
                QRY_STRING = "Select * From TABELLA_CAVI WHERE SEZIONE_CAVO LIKE '.....' "
                ' The reload rebinds the upper grid to a new dataset that shows the written
                ' values, since those rows were changed outside the dataset.
                Load_DataBASE(QRY_STRING)
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                ' Shown whenever the commands run without an exception, whatever the number of
                ' rows updated.
                MsgBox("Cable code update successfully executed ... ", MsgBoxStyle.Information, "Pelrerio Info")
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    '-----------------------------------------------------------------------------------
    ' RADDOPPIA GLI APICI DEI TESTI INSERITI NELLE ISTRUZIONI SQL
    '-----------------------------------------------------------------------------------
    Private Function SQL_Text(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Same lookup, optional insert and five-field update as the note command, but the update
    ''' matches TABELLA_CAVI rows whose CAVO equals CAVOcorrente. The values always come from the
    ''' lower grid's current row. Errors are reported here and not rethrown, so a caller looping
    ''' over rows moves on to the next one.
    ''' </summary>
    Private Sub ApplyCableCode(ByVal CAVOcorrente As String)
        Try

            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################
            Dim TORMEDOR_strConn_pjt As String = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                             "Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & _
                             ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            Dim TORMEDOR_connection_pjt As New OleDb.OleDbConnection(TORMEDOR_strConn_pjt)
            TORMEDOR_connection_pjt.Open()
            Dim ANAGRAFICA_qry As String = "SELECT * FROM ANAGRAFICA_CAVI WHERE CODICE_CAVO = ?"
            Dim ANAGRAFICA_sel As New OleDb.OleDbCommand(ANAGRAFICA_qry, TORMEDOR_connection_pjt)
            ANAGRAFICA_sel.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString)
            Dim ANAGRAFICA_dset As New DataSet
            Dim ANAGRAFICA_adapter As New OleDb.OleDbDataAdapter(ANAGRAFICA_sel)
            ' As in the note command, the table name only serves the zero-row check below.
            ANAGRAFICA_adapter.Fill(ANAGRAFICA_dset, "TABELLA_CAVI")
            TORMEDOR_connection_pjt.Close()

            ' Zero rows found means the cable code is inserted before the update. A later call for
            ' the same code looks it up again through the project connection.
            If ANAGRAFICA_dset.Tables("TABELLA_CAVI").Rows.Count - 1 = -1 Then
                ' insert a new cable type in db system
                Dim insert_cmd As String
                insert_cmd = "INSERT INTO ANAGRAFICA_CAVI ( CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO, " & _
                                                "DESCRIZIONE_CAVO1, DESCRIZIONE_CAVO2, DESCRIZIONE_CAVO3, GRUPPO_CAVO, GRUPPO_PREFERITO )" & vbCrLf & _
                                                "VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ? );"

                Dim TORMEDOR_connection_ana As New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                TORMEDOR_connection_ana.Open()
                Dim TORMEDOR_cmd As New System.Data.OleDb.OleDbCommand(insert_cmd, TORMEDOR_connection_ana)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("SEZIONE_CAVO").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("TIPO_CAVO").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DIAMETRO_CAVO").Value)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_FILO").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO1").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO2").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO3").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("GRUPPO_CAVO").Value.ToString)
                TORMEDOR_cmd.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("GRUPPO_PREFERITO").Value.ToString)
                TORMEDOR_cmd.ExecuteNonQuery()
                TORMEDOR_connection_ana.Close()
            End If

            ' update cable 3D data
            Dim update_cmd As String
            ' The WHERE here matches on CAVO, so one call usually targets the rows of a single
            ' cable, not every row sharing a note.
            update_cmd = "Update TABELLA_CAVI Set TABELLA_CAVI.CODICE_CAVO = ?, " & vbCrLf & _
                                "TABELLA_CAVI.SEZIONE_CAVO = ?, " & vbCrLf & _
                                "TABELLA_CAVI.TIPO_CAVO = ?, " & vbCrLf & _
                                "TABELLA_CAVI.DIAMETRO_CAVO = ?, " & vbCrLf & _
                                "TABELLA_CAVI.CODICE_FILO = ?" & vbCrLf & _
                                "WHERE(((TABELLA_CAVI.CAVO) = ?));"

            Dim TORMEDOR_connection_cav As New System.Data.OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection_cav.Open()
            Dim TORMEDOR_cmd_now As New System.Data.OleDb.OleDbCommand(update_cmd, TORMEDOR_connection_cav)
            TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString)
            TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("SEZIONE_CAVO").Value.ToString)
            TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("TIPO_CAVO").Value.ToString)
            TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("DIAMETRO_CAVO").Value)
            TORMEDOR_cmd_now.Parameters.AddWithValue("?", Me.C1TrueDBGrid2.Columns("CODICE_FILO").Value.ToString)
            ' CAVOcorrente fills the sixth, WHERE placeholder, after the five SET values.
            TORMEDOR_cmd_now.Parameters.AddWithValue("?", CAVOcorrente)
            TORMEDOR_cmd_now.ExecuteNonQuery()
            TORMEDOR_connection_cav.Close()
            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################
            ' #########################################################################################################################

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the lower grid's current cable type to each row of the upper grid in turn, matched
    ''' by that row's CAVO value, then reloads the upper grid with the default query.
    ''' </summary>
    Private Sub ApplyForCurrentSelectionToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ApplyForCurrentSelectionToolStripMenuItem.Click
        Try
            ' =====================================================================================================================================
            ' in current selection 
            ' =====================================================================================================================================
            If MessageBox.Show("Do you want apply current Cable Type (C.Evo db System) to cable in current selection ?", "Pelrerio Info", MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                ' ----------------------------------------------------------------------------------------------------------------------------------
                For i As Integer = 0 To Me.C1TrueDBGrid1.Splits(0).Rows.Count - 1
                    ' Setting Row moves the current row, so Columns("CAVO").Value reads row i. The
                    ' lower grid's current row does not move, so it supplies the same values for
                    ' every call.
                    Me.C1TrueDBGrid1.Row = i
                    ' Each iteration runs a full lookup, optional insert and update through
                    ' ApplyCableCode, opening its own connections.
                    Dim CAVOcorrente = Me.C1TrueDBGrid1.Columns("CAVO").Value.ToString
                    ' esegui azioni
                    ApplyCableCode(CAVOcorrente)
                Next
                ' ----------------------------------------------------------------------------------------------------------------------------------


                Dim QRY_STRING As String
                QRY_STRING = "Select * From TABELLA_CAVI WHERE SEZIONE_CAVO LIKE '.....' "
                ' The reload resets the upper grid to the default query, dropping any F3/F4 search
                ' that defined the rows just processed.
                Load_DataBASE(QRY_STRING)
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
                ' Shown once the loop finishes. Any per-row errors were already reported by
                ' ApplyCableCode.
                MsgBox("Cable code update successfully executed ... ", MsgBoxStyle.Information, "Pelrerio Info")
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim ErrMessage As String = Nothing
            Dim st As New StackFrame
            ErrMessage = ex.Message & vbCrLf & "(" & Me.Name & " - " & st.GetMethod.Name & ")"
            MsgBox(ErrMessage, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(ErrMessage)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_OwnerDrawPageFooter(sender As Object, e As C1.Win.C1TrueDBGrid.OwnerDrawPageEventArgs) Handles C1TrueDBGrid1.OwnerDrawPageFooter

    End Sub
End Class
