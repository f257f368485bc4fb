' Drives a form with two C1TrueDBGrid views over one OLE DB database: the TABELLA_CAVI cable table
' on top and the ANAGRAFICA_CAVI register below, loaded in that order when the form opens. Both
' loaders rebuild a shared connection, adapter, command builder and DataSet from a SELECT string.
' F3 (filter on the current column) and F4 (search across every column) therefore work by building
' a new query and rebinding. The bulk action copies the register row selected in grid 2 onto every
' cable row currently listed in grid 1 by direct SQL, first inserting that register row if its
' code is missing. Zoom items rescale grid 1 from baseline sizes captured at load, and the closing
' handler saves the grid layouts that the next load restores.
Option Explicit On
Imports System
Imports System.Security.Cryptography
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Net.Mail
Imports System.Convert
Imports System.IO.StringWriter
Imports System.Globalization.CultureInfo
Imports System.Drawing.Printing
Imports System.IO.Path
Imports System.Runtime.InteropServices

Public Class PRJ_Anag_CAVI_GLOBALE

    ''' <summary>
    ''' Connection, adapter, dataset and command builder are shared by both loaders, and each call
    ''' to Load_DataBASE or Load_DataBASE_ANAG replaces all four. Update_DataBASE and
    ''' Verifica_Modifiche_DataBASE act on whatever the most recent load left here. After the Load
    ''' event that is the ANAGRAFICA_CAVI load, until a later action calls Load_DataBASE again.
    ''' </summary>
    Private BGA_connection As System.Data.OleDb.OleDbConnection
    Private BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Private BGA_dataset As System.Data.DataSet
    Private BGA_builder As System.Data.OleDb.OleDbCommandBuilder
    Private BGA_connection_db2 As System.Data.OleDb.OleDbConnection
    Private BGA_dataadapter_db2 As System.Data.OleDb.OleDbDataAdapter
    Private BGA_dataset_db2 As System.Data.DataSet
    Private BGA_builder_db2 As System.Data.OleDb.OleDbCommandBuilder
    Private QRY_STRING_Order As String = Nothing

#Region " Loading ... "
    ''' <summary>
    ''' Runs the given SELECT against the BGA_PRJ_strConn database, fills a new DataSet under the
    ''' table name TABELLA_CAVI and binds it to C1TrueDBGrid1 through BindingSource1. Callers pass
    ''' either the full-table query or a filtered one built by the F3/F4 handler, so the grid shows
    ''' only the rows of the latest query. The query is recorded in the BGA_LastQRY setting before
    ''' anything can fail. Errors are shown and copied to the clipboard, not rethrown, and fields
    ''' assigned before the failing step keep their new values.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)

        ' PROCEDURA PER IL  *** LOAD *** DEL DATABASE
        ' ------------------------------------------
        Try

            ' Aggiorno texbox connection string e query string
            My.Settings.BGA_LastQRY = QRY_STRING

            Dim strQuery As String
            strQuery = QRY_STRING

            ' Apro connesione al database
            BGA_connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            ' Opened explicitly and closed after Fill. The adapter keeps its reference to this
            ' connection, and a data adapter opens and closes a closed connection by itself when
            ' Update runs later.
            BGA_connection.Open()

            ' A new DataSet on every call discards uncommitted edits from the previous load, so
            ' pending changes have to be written with Update_DataBASE before reloading.
            BGA_dataset = New System.Data.DataSet()

            ' Apro connesione al database
            BGA_dataadapter = New System.Data.OleDb.OleDbDataAdapter(strQuery, BGA_connection)

            ' The command builder derives INSERT, UPDATE and DELETE commands from this SELECT when
            ' the adapter needs them. This requires a query over a single table that returns a
            ' primary key or unique column.
            BGA_builder = New System.Data.OleDb.OleDbCommandBuilder(BGA_dataadapter)

            ' Carico con il BGA_dataadapter del database 
            BGA_dataadapter.Fill(BGA_dataset, "TABELLA_CAVI")

            ' DataMember has to match the table name given to Fill, otherwise the binding finds no
            ' rows.
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "TABELLA_CAVI"

            ' Passing True as the last argument keeps the grid's existing columns, such as those
            ' restored by LoadLayout, instead of regenerating them from the new schema.
            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_CAVI", True)

            ' Chiudo connesione al database
            BGA_connection.Close()

            ' Loccko sempre tutte le colonne
            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' Locking every display column stops typing into grid 1. In this form, cable rows
                ' are changed by the SQL in ApplyCableCode rather than in the cells.
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Locked = True
            Next i

        Catch ex As Exception
            ' Closes the connection if the failure came after Open. The Nothing check covers a
            ' failure before the first connection was ever created.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Cursor = Cursors.Default
            ' A StackFrame built with no arguments describes the current method, so sm.Name is
            ' this routine's name. Combined with the form's Name, it tells which form and routine
            ' failed. The same reporting block repeats in the handlers below.
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as Load_DataBASE, but the result is filled as ANAGRAFICA_CAVI and bound to
    ''' BindingSource2 and C1TrueDBGrid2. It overwrites the same shared fields, so whichever loader
    ''' ran last owns the adapter and dataset.
    ''' </summary>
    Public Sub Load_DataBASE_ANAG(ByVal QRY_STRING As String)

        ' PROCEDURA PER IL  *** LOAD *** DEL DATABASE
        ' ------------------------------------------
        Try

            ' Aggiorno texbox connection string e query string
            My.Settings.BGA_LastQRY = QRY_STRING

            Dim strQuery As String
            strQuery = QRY_STRING

            ' Apro connesione al database
            BGA_connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()

            BGA_dataset = New System.Data.DataSet()

            ' Apro connesione al database
            BGA_dataadapter = New System.Data.OleDb.OleDbDataAdapter(strQuery, BGA_connection)

            BGA_builder = New System.Data.OleDb.OleDbCommandBuilder(BGA_dataadapter)

            ' Carico con il BGA_dataadapter del database 
            BGA_dataadapter.Fill(BGA_dataset, "ANAGRAFICA_CAVI")

            ' ANAGRAFICA_CAVI here must match the name given to Fill above; the binding source and
            ' the grid both look the table up by it.
            BindingSource2.DataSource = BGA_dataset
            BindingSource2.DataMember = "ANAGRAFICA_CAVI"

            C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.SetDataBinding(BindingSource2, "ANAGRAFICA_CAVI", True)

            ' Chiudo connesione al database
            BGA_connection.Close()

            ' Loccko sempre tutte le colonne
            For i As Integer = 0 To C1TrueDBGrid2.Splits(0).DisplayColumns.Count - 1
                ' Locks the register grid as well. Its current row is the source of the values
                ' that ApplyCableCode writes into TABELLA_CAVI.
                C1TrueDBGrid2.Splits(0).DisplayColumns(i).Locked = True
            Next i

        Catch ex As Exception
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub
#End Region

#Region " Generic ... "
    ''' <summary>
    ''' Mirrors the current cell of C1TrueDBGrid1 in the ribbon. The cell text goes on
    ''' RibbonButton1, which copies it to the clipboard when clicked. The 0-based grid position is
    ''' shown 1-based: Row 0 and Col 2 become "Row 1" and "Col 3". It reads grid 1 only, even when
    ''' called right after grid 2 is loaded.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()

        Try

            RibbonButton1.Text = C1TrueDBGrid1(C1TrueDBGrid1.Row, C1TrueDBGrid1.Col).ToString

            RibbonLabel1.Text = "Row " & CStr(C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & CStr(C1TrueDBGrid1.Col + 1)

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Writes pending edits of the TABELLA_CAVI table in BGA_dataset through the adapter from the
    ''' last load, using the commands its command builder generates. Nothing is sent when the
    ''' dataset holds no changes.
    ''' </summary>
    Public Sub Update_DataBASE()

        ' AGGIORNAMENTO DEGLI ELEMENTI ALL'INTERNO DEL DATABASE
        ' ----------------------------------------------------
        Try


            ' DoEvents lets pending paint messages run before the wait cursor is set and the
            ' update blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()
            Cursor = Cursors.WaitCursor

            ' EndEdit commits an edit still open in the binding into its DataRow. Without it, the
            ' last value typed would not appear in GetChanges.
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row is added, modified or deleted, so an
            ' unchanged dataset causes no database round-trip.
            If IsNothing(BGA_dataset.GetChanges) = False Then

                ' With AcceptChangesDuringUpdate, each row written successfully is marked
                ' Unchanged, so a second call right after finds nothing to send.
                BGA_dataadapter.AcceptChangesDuringUpdate = True

                BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")

                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand

            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Same save path as Update_DataBASE, but the user is asked first. Answering No leaves the
    ''' edits pending in the dataset without writing them. A following load then drops them, because
    ''' it builds a new DataSet.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()

        ' PROCEDURA PER IL VERIFICA DELLE MODIFICHE SUL DATABASE
        ' ------------------------------------------------------
        Try

            System.Windows.Forms.Application.DoEvents()

            BindingSource1.EndEdit()

            If IsNothing(BGA_dataset.GetChanges) = False Then

                ' Button1 (Yes) is the default button, so pressing Enter saves.
                Select Case MessageBox.Show("The database has been modified, do you want to save it ? ", _
                                            "Zaldenix Info", _
                                            MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Question, _
                                            MessageBoxDefaultButton.Button1)

                    Case Windows.Forms.DialogResult.Yes

                        BGA_dataadapter.AcceptChangesDuringUpdate = True

                        BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")

                        BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand

                End Select

            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub
#End Region


#Region " Zoom ... "
    ''' <summary>
    ''' Baseline sizes captured once by the Load handler after the layout, data and visual style are
    ''' in place. BGA_Zoom always multiplies these baselines, so successive zoom choices do not
    ''' compound. BGA_Zoom_colWidths holds one width per display column of split 0, in display
    ''' order.
    ''' </summary>
    Private BGA_Zoom_rowHeight As Integer
    Private BGA_Zoom_recSelWidth As Integer
    Private BGA_Zoom_fontSize As Single
    Private BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Sets grid 1's row height, record selector width, Normal font size and every display column
    ''' width to baseline × pcnt. Example: a baseline row height of 20, font 9 and a column 120 wide
    ''' give 30, 13.5 and 180 at pcnt 1.5. Returning to 1 restores 20, 9 and 120 exactly, because
    ''' nothing is derived from the previous zoom.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)

        Try

            C1TrueDBGrid1.RowHeight = BGA_Zoom_rowHeight * pcnt
            C1TrueDBGrid1.RecordSelectorWidth = BGA_Zoom_recSelWidth * pcnt
            ' A new Font is built because a font's size cannot be changed in place. The family of
            ' the current Normal style is kept and only the size is scaled.
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)

            ' setto larghzza colonne
            For i As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                ' Display column i is paired with baseline entry i. The column count and order
                ' therefore have to match those captured at load; an extra column would index past
                ' the list, and the handler below would report it.
                C1TrueDBGrid1.Splits(0).DisplayColumns(i).Width = CSng(BGA_Zoom_colWidths(i)) * pcnt
            Next i

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub

    ''' <summary>
    ''' The nine zoom items act as a radio group. Each handler checks its own item, unchecks the
    ''' other eight and calls BGA_Zoom with its factor. The checked state also matters on close,
    ''' where grid 1's layout is saved only while 100% is checked. Errors here show only the
    ''' message, without the routine name.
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
            Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' At 0.6, a baseline font of 10 becomes 6 and a column 150 wide becomes 90.
    ''' </summary>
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
            Cursor = Cursors.Default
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
            Cursor = Cursors.Default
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
            Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' At 0.9, a column 200 wide becomes 180 and a row height of 20 becomes 18.
    ''' </summary>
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
            Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Passing 1 restores the captured baselines unchanged. This is the only state in which closing
    ''' the form writes grid 1's layout back to its file.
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
            Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' At 1.2, a column 100 wide becomes 120 and a font of 10 becomes 12.
    ''' </summary>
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
            Cursor = Cursors.Default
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
            Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' At 2, every baseline doubles: a row 25 high becomes 50 and a record selector 17 wide becomes
    ''' 34.
    ''' </summary>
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
            Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region " Tools ... "
    ''' <summary>
    ''' Clears the filter text and FilterApplyText on each column of grid 1, then reloads the full
    ''' TABELLA_CAVI. This undoes both a grid-side column filter and a narrower F3/F4 query.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click


        Try

            ' semaforo
            System.Windows.Forms.Application.DoEvents()
            Cursor = Cursors.WaitCursor

            ' rimuovo tutti i filtri attivati sulle colonne del datagrid
            For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(i).FilterText = ""
                C1TrueDBGrid1.Columns(i).FilterApplyText = False
            Next i

            ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
            Dim strQuery As String = "Select * From TABELLA_CAVI"
            ' A fresh query replaces the last filtered one.
            ' ApplyForCurrentSelectionToolStripMenuItem_Click then works on every cable again.
            Load_DataBASE(strQuery)

            Cursor = Cursors.Default

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles the filter drop-downs on grid 1's columns. attivo is the opposite of the menu item's
    ''' current Checked state, and Checked is set to it at the end. Successive clicks therefore
    ''' alternate on and off, and the check mark matches what the columns show.
    ''' </summary>
    Private Sub ColumnFilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnFilterToolStripMenuItem.Click


        Try
            Dim attivo As Boolean = Not ColumnFilterToolStripMenuItem.Checked

            ' Aggiorna dataset con importazione dei dati corrispondenti alla selezione effettuata
            For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                If attivo Then
                    ' FilterMultiSelect lets a drop-down pick several values at once. It is
                    ' switched together with FilterDropdown, so the two settings never disagree.
                    C1TrueDBGrid1.Columns(i).FilterDropdown = True
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(i).FilterDropdown = False
                    C1TrueDBGrid1.Columns(i).FilterMultiSelect = False
                End If
            Next
            ColumnFilterToolStripMenuItem.Checked = attivo

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub
#End Region


#Region " Uscita ... "

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Close raises FormClosed, which saves the grid layouts before the form goes away.
            Close()
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Only navigation keys refresh the ribbon. The refresh runs on KeyUp, after the grid has
    ''' already moved its current cell; other keys are ignored.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try

            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp _
               Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right _
               Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then

                Aggiorna_Dati_Griglia()

            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try

            ' A click can move the current cell, so the ribbon is refreshed on every mouse click
            ' inside grid 1.
            Aggiorna_Dati_Griglia()

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try
    End Sub

    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        ' Clipboard.SetText rejects an empty string, hence the check. The clipboard is still
        ' cleared when the button shows no text.
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub

    ''' <summary>
    ''' On the register grid, F3 filters the current column and F4 searches every column. Both
    ''' reload grid 2 through Load_DataBASE_ANAG, sorted by the current column. Neither fires while
    ''' Alt is held.
    ''' </summary>
    Private Sub C1TrueDBGrid2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid2.KeyDown

        ' RIPULITURA DEL DATABASE
        ' -----------------------
        Try


            If e.Alt = False And e.KeyCode = Keys.F3 Then

                ' Leggo valore corrente
                Dim strTestoCorrente As String = C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).Value.ToString
                ' The prompt is prefilled with the current cell's value. The query uses the
                ' column's DataField, the database field name, rather than its caption.
                Dim strTestoCampoCorrente As String = C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString
                Dim strTestoColonnaCorrente As Integer = C1TrueDBGrid2.Col

                'Prendo il testo da cercare per la colonna ...
                Dim strFiltroCampo As String

                strFiltroCampo = InputBox("Enter text to search for in the current field." & vbCrLf & _
                                          vbCrLf & _
                                          "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                                          vbCrLf & _
                                          "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                                          vbCrLf, _
                                          "Pelrerio Info", strTestoCorrente)

                ' '*' becomes the SQL wildcard '%', so 'RG*' turns into 'RG%' and matches values
                ' starting with RG. A lone '*' becomes '%', which matches every non-null value and
                ' so only re-sorts the table by the current field.
                strFiltroCampo = Replace(strFiltroCampo, "*", "%")

                ' se non nullla ricerco il testo per la colonna indicata
                If strFiltroCampo = Nothing Then Exit Sub
                ' The line above leaves the handler when InputBox returns empty text (cancel or
                ' blank), since VB compares Nothing and "" as equal. Single quotes are then
                ' doubled so the text stays inside the quoted literal: 0'5 becomes 0''5.
                strFiltroCampo = Replace(strFiltroCampo, "'", "''")
                Cursor = Cursors.WaitCursor

                ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
                Dim strQuery As String
                ' Example: field SEZIONE_CAVO and input 1,5* give SELECT * FROM ANAGRAFICA_CAVI
                ' WHERE [ANAGRAFICA_CAVI.SEZIONE_CAVO] Like '1,5%' ORDER BY SEZIONE_CAVO.
                strQuery = "SELECT * FROM ANAGRAFICA_CAVI WHERE [ANAGRAFICA_CAVI." & strTestoCampoCorrente & "] Like '" & strFiltroCampo & "' ORDER BY " & strTestoCampoCorrente

                ' Rebinding replaces grid 2's rows with the query result. The register row then
                ' selected is the one later copied by ApplyCableCode.
                Load_DataBASE_ANAG(strQuery)

                Cursor = Cursors.Default
            End If

            ' --------------------------------------------------------------------------------------------------------------------------

            If e.Alt = False And e.KeyCode = Keys.F4 Then

                ' Leggo valore corrente
                Dim strTestoCorrente As String = C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).Value.ToString
                ' The current column only decides the sort order here; the search itself covers
                ' every column of grid 2.
                Dim strTestoCampoCorrente As String = C1TrueDBGrid2.Columns(C1TrueDBGrid2.Col).DataField.ToString
                Dim strTestoColonnaCorrente As Integer = C1TrueDBGrid2.Col

                'Prendo il testo da cercare per la colonna ...
                Dim strFiltroCampo As String

                strFiltroCampo = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & _
                                          vbCrLf & _
                                          "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                                          vbCrLf & _
                                          "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                                          vbCrLf, _
                                          "Pelrerio Info", strTestoCorrente)

                ' Same wildcard and quote handling as F3. This branch sets no wait cursor.
                strFiltroCampo = Replace(strFiltroCampo, "*", "%")

                ' se non nullla ricerco il testo per la colonna indicata
                If strFiltroCampo = Nothing Then Exit Sub
                strFiltroCampo = Replace(strFiltroCampo, "'", "''")

                ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
                Dim strQuery As String
                strQuery = "SELECT * FROM ANAGRAFICA_CAVI " _
                    & "WHERE "

                ' strValori starts as Nothing, which VB concatenation treats as empty text, so the
                ' first term needs no special case.
                Dim strValori As String = Nothing

                ' One LIKE term per grid column, joined with OR. Example: columns ID, CODICE_CAVO
                ' and TIPO_CAVO with input FG* give [ANAGRAFICA_CAVI.ID] LIKE 'FG%' OR
                ' [ANAGRAFICA_CAVI.CODICE_CAVO] LIKE 'FG%' OR [ANAGRAFICA_CAVI.TIPO_CAVO] LIKE
                ' 'FG%'.
                For i As Integer = 0 To C1TrueDBGrid2.Columns.Count - 1
                    ' The last column gets no trailing OR, so the chain ends cleanly before ORDER
                    ' BY.
                    If i = C1TrueDBGrid2.Columns.Count - 1 Then
                        strValori = strValori & "[ANAGRAFICA_CAVI." & C1TrueDBGrid2.Columns(i).DataField.ToString & "] LIKE '" & strFiltroCampo & "' "
                    Else
                        strValori = strValori & "[ANAGRAFICA_CAVI." & C1TrueDBGrid2.Columns(i).DataField.ToString & "] LIKE '" & strFiltroCampo & "' OR "
                    End If
                Next i

                ' aggiungo Valori e order by
                strQuery = strQuery & strValori & "ORDER BY " & strTestoCampoCorrente

                ' A row is kept if any of its fields matches the pattern.
                Load_DataBASE_ANAG(strQuery)

            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub


    Private Sub C1TrueDBGrid2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid2.Click

    End Sub

    Private Sub C1TrueDBGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid1.Click

    End Sub

    ''' <summary>
    ''' Same F3/F4 search as on grid 2, but over TABELLA_CAVI and reloaded through Load_DataBASE.
    ''' The rows it leaves in grid 1 are exactly those that
    ''' ApplyForCurrentSelectionToolStripMenuItem_Click updates.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown

        ' TABELLA DEI CAVI
        ' -----------------------
        Try

            If e.Alt = False And e.KeyCode = Keys.F3 Then

                ' Leggo valore corrente
                Dim strTestoCorrente As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                ' DataField supplies the field name used both in the WHERE and in the ORDER BY.
                Dim strTestoCampoCorrente As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim strTestoColonnaCorrente As Integer = C1TrueDBGrid1.Col

                'Prendo il testo da cercare per la colonna ...
                Dim strFiltroCampo As String

                strFiltroCampo = InputBox("Enter text to search for in the current field." & vbCrLf & _
                                          vbCrLf & _
                                          "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                                          vbCrLf & _
                                          "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                                          vbCrLf, _
                                          "Pelrerio Info", strTestoCorrente)

                strFiltroCampo = Replace(strFiltroCampo, "*", "%")

                ' se non nullla ricerco il testo per la colonna indicata
                If strFiltroCampo = Nothing Then Exit Sub
                strFiltroCampo = Replace(strFiltroCampo, "'", "''")
                Cursor = Cursors.WaitCursor

                ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
                Dim strQuery As String
                ' Example: field CAVO and input W1* give SELECT * FROM TABELLA_CAVI WHERE
                ' [TABELLA_CAVI.CAVO] Like 'W1%' ORDER BY CAVO.
                strQuery = "SELECT * FROM TABELLA_CAVI WHERE [TABELLA_CAVI." & strTestoCampoCorrente & "] Like '" & strFiltroCampo & "' ORDER BY " & strTestoCampoCorrente

                ' Load_DataBASE replaces the shared dataset, so unsaved edits in the previous one
                ' are dropped.
                Load_DataBASE(strQuery)

                Cursor = Cursors.Default
            End If

            ' --------------------------------------------------------------------------------------------------------------------------

            If e.Alt = False And e.KeyCode = Keys.F4 Then

                ' Leggo valore corrente
                Dim strTestoCorrente As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                Dim strTestoCampoCorrente As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim strTestoColonnaCorrente As Integer = C1TrueDBGrid1.Col

                'Prendo il testo da cercare per la colonna ...
                Dim strFiltroCampo As String

                strFiltroCampo = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & _
                                          vbCrLf & _
                                          "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & _
                                          vbCrLf & _
                                          "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & _
                                          vbCrLf, _
                                          "Pelrerio Info", strTestoCorrente)

                strFiltroCampo = Replace(strFiltroCampo, "*", "%")

                ' se non nullla ricerco il testo per la colonna indicata
                If strFiltroCampo = Nothing Then Exit Sub
                strFiltroCampo = Replace(strFiltroCampo, "'", "''")

                ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
                Dim strQuery As String
                strQuery = "SELECT * FROM TABELLA_CAVI " _
                    & "WHERE "

                Dim strValori As String = Nothing

                ' With two columns CAVO and TIPO_CAVO and input *X*, the WHERE becomes
                ' [TABELLA_CAVI.CAVO] LIKE '%X%' OR [TABELLA_CAVI.TIPO_CAVO] LIKE '%X%'.
                For i As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                    If i = C1TrueDBGrid1.Columns.Count - 1 Then
                        strValori = strValori & "[TABELLA_CAVI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & strFiltroCampo & "' "
                    Else
                        strValori = strValori & "[TABELLA_CAVI." & C1TrueDBGrid1.Columns(i).DataField.ToString & "] LIKE '" & strFiltroCampo & "' OR "
                    End If
                Next i

                ' aggiungo Valori e order by
                strQuery = strQuery & strValori & "ORDER BY " & strTestoCampoCorrente

                ' The result stays sorted by the column that was current when F4 was pressed.
                Load_DataBASE(strQuery)

            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the register row selected in grid 2 onto the TABELLA_CAVI rows whose CAVO equals
    ''' CAVOcorrente. It first looks up that row's CODICE_CAVO in ANAGRAFICA_CAVI and inserts the
    ''' full register row when no match exists, so the code is present in the register before cables
    ''' refer to it. All values come from grid 2's current row at call time.
    ''' </summary>
    Private Sub ApplyCableCode(ByVal CAVOcorrente As String)

        Try

            ' Preparo riferimento alla tabella anagrafica
            ' --------------------------------------------------------------
            Dim Lista_Tabella_cavi = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                      My.Settings.ProjectNAME_FOLDER & "\" & _
                                      My.Settings.ProjectNAME_ACCDB & ";" & _
                                      "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            ' The lookup connects with a string built from the project folder, database file and
            ' password settings. The insert and update below use BGA_PRJ_strConn instead.
            Dim myConnection As New OleDb.OleDbConnection(Lista_Tabella_cavi)
            myConnection.Open()

            ' Preparo comando query
            Dim MyCommand = "SELECT * FROM ANAGRAFICA_CAVI WHERE CODICE_CAVO = '" & Replace(C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString(), "'", "''") & "'"
            ' The lookup filters on grid 2's CODICE_CAVO, not on the CAVOcorrente parameter, which
            ' is used only in the UPDATE's WHERE.
            Dim Dataset_Lista_cavi As New DataSet
            Dim Dataadapter_Lista_cavi As New OleDbDataAdapter(MyCommand, myConnection)
            ' The local table is named TABELLA_CAVI although it holds ANAGRAFICA_CAVI rows; only
            ' its row count is read afterwards.
            Dataadapter_Lista_cavi.Fill(Dataset_Lista_cavi, "TABELLA_CAVI")

            ' Chiudo connesione al database 
            myConnection.Close()

            ' Verifico esistenza del record.
            If (Dataset_Lista_cavi.Tables("TABELLA_CAVI").Rows.Count - 1) = -1 Then

                ' New record antagrafico
                ' -------------------------------
                Dim strComando As String = "INSERT INTO ANAGRAFICA_CAVI ( CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO, " _
                                                & "          " _
                    & "                                DESCRIZIONE_CAVO1, DESCRIZIONE_CAVO2, DESCRIZIONE_CAVO3, GRUPPO_CAVO, GRUPPO_PREFERITO )" _
                    & "                                SELECT '" & Replace(C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString(), "'", "''") & "' AS Espr1, " _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("SEZIONE_CAVO").Value.ToString(), "'", "''") & "' AS Espr2, " _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("TIPO_CAVO").Value.ToString(), "'", "''") & "' AS Espr3, " _
                    & "                                ? AS Espr4, " _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("CODICE_FILO").Value.ToString(), "'", "''") & "' AS Espr5," _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO1").Value.ToString(), "'", "''") & "' AS Espr6," _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO2").Value.ToString(), "'", "''") & "' AS Espr7," _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("DESCRIZIONE_CAVO3").Value.ToString(), "'", "''") & "' AS Espr8," _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("GRUPPO_CAVO").Value.ToString(), "'", "''") & "' AS Espr9," _
                    & "                                '" & Replace(C1TrueDBGrid2.Columns("GRUPPO_PREFERITO").Value.ToString(), "'", "''") & "' AS Espr10;"


                ' preparo connessione al database 
                Dim connessione As New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                ' Reached only when the lookup found zero rows (Count - 1 = -1). Applying the same
                ' cable code to many cables in a loop therefore inserts it once, on the first
                ' pass.
                connessione.Open()

                Dim comand As Data.OleDb.OleDbCommand

                ' INSERT ... SELECT with constant expressions adds exactly one row. The text
                ' fields are inlined as quoted literals with doubled quotes, and DIAMETRO_CAVO is
                ' supplied through the single '?' placeholder.
                comand = New Data.OleDb.OleDbCommand(strComando, connessione)
                ' OLE DB binds parameters by position, not by name, so the @DIAMETRO_CAVO name is
                ' only a label; this one value fills the one '?'. Passing it as a parameter keeps
                ' the grid value's own type instead of turning it into quoted text.
                comand.Parameters.AddWithValue("@DIAMETRO_CAVO", C1TrueDBGrid2.Columns("DIAMETRO_CAVO").Value)

                comand.ExecuteNonQuery()

                ' chiudo connessione al database 
                connessione.Close()
            End If

            ' ****************************************************************************
            ' *** AGGIORNAMENTO DEL CONTENUTO DELLA TABELLA DEI CAVI APPLICAZIONE CAVO   ***
            ' ****************************************************************************

            ' preparo connessione al database 
            ' --------------------------------------------------------
            Dim stringa1 As String = "Update TABELLA_CAVI Set TABELLA_CAVI.CODICE_CAVO = '" & Replace(C1TrueDBGrid2.Columns("CODICE_CAVO").Value.ToString(), "'", "''") & "', " & _
                                    "TABELLA_CAVI.SEZIONE_CAVO = '" & Replace(C1TrueDBGrid2.Columns("SEZIONE_CAVO").Value.ToString(), "'", "''") & "', " & _
                                    "TABELLA_CAVI.TIPO_CAVO = '" & Replace(C1TrueDBGrid2.Columns("TIPO_CAVO").Value.ToString(), "'", "''") & "', " & _
                                    "TABELLA_CAVI.DIAMETRO_CAVO = ?, " & _
                                    "TABELLA_CAVI.CODICE_FILO = '" & Replace(C1TrueDBGrid2.Columns("CODICE_FILO").Value.ToString(), "'", "''") & "'" & vbCrLf & _
                                    "WHERE(((TABELLA_CAVI.CAVO) = '" & Replace(CAVOcorrente, "'", "''") & "'));"

            ' The UPDATE copies five fields from grid 2's current row: CODICE_CAVO, SEZIONE_CAVO,
            ' TIPO_CAVO, DIAMETRO_CAVO and CODICE_FILO. They go into every TABELLA_CAVI row whose
            ' CAVO equals CAVOcorrente. Descriptions and groups stay only in the register.
            ' Example: CAVOcorrente W'12 appears in the WHERE as 'W''12'.
            Dim connessione2 As New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            connessione2.Open()

            Dim comand2 As Data.OleDb.OleDbCommand

            comand2 = New Data.OleDb.OleDbCommand(stringa1, connessione2)
            ' Again a single positional value, here for the '?' in the SET list.
            comand2.Parameters.AddWithValue("@DIAMETRO_CAVO", C1TrueDBGrid2.Columns("DIAMETRO_CAVO").Value)

            comand2.ExecuteNonQuery()

            ' chiudo connessione al database 
            connessione2.Close()

        Catch ex As Exception
            ' The error is shown and swallowed, so a caller looping over rows carries on with the
            ' next cable. Each failure produces its own message box.
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, applies grid 2's current register row to every cable row currently
    ''' loaded in grid 1. It then reloads the full cable table and refreshes the ribbon.
    ''' </summary>
    Private Sub ApplyForCurrentSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyForCurrentSelectionToolStripMenuItem.Click

        ' *************************************************************
        ' ***     AGGIORNAMENTO DEL CONTENUTO DELLA TABELLA CAVO    ***
        ' *************************************************************
        Try


            ' Button2 (No) is the default, so pressing Enter cancels the bulk update.
            If MessageBox.Show("Do you want apply current Cable Type (C.Evo db System) to cable in current selection ?", _
                                      "Pelrerio Info", _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                ' ************************************************************************************************* 
                ' *** AGGIORNAMENTO DEL CONTENUTO DELLA TABELLA DELLE ANAGRAFICHE APPLICAZIONI CAVO IN ITALIANO ***
                ' *************************************************************************************************

                For i As Integer = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1

                    ' sposto la riga selezionata
                    C1TrueDBGrid1.Row = i

                    ' Leggo valore corrente
                    Dim strTestoCampoCorrente As String = C1TrueDBGrid1.Columns("CAVO").Value.ToString()

                    ' Setting Row to i on each pass makes Columns("CAVO").Value read that row.
                    ' Grid 2's current row never moves, so every row listed in grid 1 receives the
                    ' same cable data. An earlier F3/F4 query limits which cables are changed.
                    ApplyCableCode(strTestoCampoCorrente)

                Next i


                ' *********************************************************
                ' *** ... RIAPERTURA DELLA TABELLA FINALE PER AGGIORNARE ***
                ' *********************************************************

                ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
                Dim strQuery As String = "Select * From TABELLA_CAVI"

                ' The full table is reloaded, replacing any filtered query, so the grid shows the
                ' values just written and every cable again.
                Load_DataBASE(strQuery)
                Aggiorna_Dati_Griglia()

                Cursor = Cursors.Default

                ' ******************************
                ' *** ... CONFERMA ESECUZIONE ***
                ' ******************************
                MsgBox("Cable code update successfully executed ... ", MsgBoxStyle.Information, "Pelrerio Info")
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo Error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try


    End Sub

    ''' <summary>
    ''' Sets up grid 1 then grid 2, each by restoring its saved layout and loading its table. The
    ''' order matters: after the ANAGRAFICA_CAVI load, the shared adapter and dataset belong to grid
    ''' 2's data. Zoom baselines are captured only at the end, once grid 1's layout, data and visual
    ''' style are final.
    ''' </summary>
    Private Sub PRJ_Anag_CAVI_GLOBALE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            System.Windows.Forms.Application.DoEvents()
            Cursor = Cursors.WaitCursor


            ' *******************************************************************
            ' ... Apertura del data-grid con la tabella maestra dei TIPI DI CAVI
            ' *******************************************************************
            ' Assegnazione dati al data-grid1
            C1TrueDBGrid1.DataSource = BindingSource1
            ' LoadLayout restores the columns, widths and styles saved by FormClosed before the
            ' data arrives. SetDataBinding in Load_DataBASE keeps these columns. The print preview
            ' is then sized to the screen divided by 1.25, e.g. 1920×1080 gives 1536×864.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_ANA_CAV_GLO.Grd-01.xml")
            ' Assegnazione zoom di visualizzazione
            C1TrueDBGrid1.PreviewInfo.ZoomFactor = 100
            ' Definizione dimensioni
            C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width / 1.25, My.Computer.Screen.Bounds.Height / 1.25)

            ' Aggiorno il Datagrid1 con l'elenco delle anagrafiche
            Dim strQuery As String = "Select * From TABELLA_CAVI"

            Load_DataBASE(strQuery)
            ' Shows grid 1's current cell. The second call after loading grid 2 reads grid 1
            ' again.
            Aggiorna_Dati_Griglia()

            ' **********************************************
            ' ... Apertura del data-grid con anagrafica CAVI          ...
            ' **********************************************
            C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.LoadLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_ANA_CAV_GLO.Grd-02.xml")

            ' Aggiorno il Datagrid2 con l'elenco dei CAVI                      ...
            strQuery = "Select * From ANAGRAFICA_CAVI ORDER BY ID"

            ' Loaded last, so the shared adapter, builder and dataset fields now hold the
            ' ANAGRAFICA_CAVI load.
            Load_DataBASE_ANAG(strQuery)
            Aggiorna_Dati_Griglia()

            ' Carico schermo intero
            ' ---------------------
            Dim dimWidth As Integer = Size.Width
            ' Docking is cleared, the size read before it is reapplied, and the form is placed at
            ' point 0,0.
            Dim dimHeight As Integer = Size.Height
            Dock = DockStyle.None
            Size = New Size(dimWidth, dimHeight)
            Location = New Point(0, 0)

            ' Riposiziona spitter per avere i dati di mio interesse
            Dim lngVertical As Integer = SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54

            ' The top splitter panel takes two thirds of the client height. For example, 900 gives
            ' 600, and 1000 gives 666.67, stored as 667.
            C1SplitterPanel1.Height = ClientSize.Height / 3 * 2
            DimW.Visible = False
            DimH.Visible = False

            ' Applico stile
            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            ' Both grids take the visual style stored in settings before the baselines are read,
            ' so the captured sizes reflect that style.
            C1TrueDBGrid2.VisualStyle = My.Settings.BGA_VisualStyle

            ' carico dimensione colonne
            For Each C1Col As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                ' One width per display column, in display order, which is the order BGA_Zoom
                ' relies on. The list is only appended to, so it assumes this runs once per form
                ' instance.
                BGA_Zoom_colWidths.Add(CSng(C1Col.Width))
            Next

            ' carico altre dimensioni
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            ' Captured at the current zoom. Grid 1's layout is saved only at 100%, so these
            ' describe the unscaled grid.
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the grid layouts that the Load handler restores next time, then hides the form.
    ''' </summary>
    Private Sub PRJ_Anag_CAVI_GLOBALE_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            For i As Integer = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
                If System.Windows.Forms.Application.OpenForms.Item(i).Name.ToString = "MDIParent1" Then
                End If
            Next

            ' Salvo impostazioni del gruppo di tabelle
            ' ----------------------------------------
            If Zoom100.Checked = True Then
                ' Grid 1's layout is saved only at 100% zoom, so scaled widths, row height and
                ' font never become the baseline read at the next Load. Grid 2 has no zoom and is
                ' always saved.
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_ANA_CAV_GLO.Grd-01.xml")
            End If

            C1TrueDBGrid2.SaveLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_ANA_CAV_GLO.Grd-02.xml")

            Visible = False

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim sm As System.Reflection.MethodBase = st.GetMethod
            Dim errMessage As String = ex.Message & vbCrLf & "(" & Name & " - " & sm.Name & ")"
            MsgBox(errMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            Clipboard.Clear()
            Clipboard.SetText(errMessage)
        End Try
    End Sub

End Class
