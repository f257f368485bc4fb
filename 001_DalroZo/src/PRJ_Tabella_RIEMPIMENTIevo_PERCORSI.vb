' Shows a route table in a grid, lets the user edit some of its columns, writes the edits back to
' the database and warns when the current row's filling value is too high for its level.
' Load_DataBASE must run first: it runs a query, fills a DataSet and builds the adapter and
' command builder. Those three objects are stored in fields that Update_DataBASE later reuses. The
' grid is bound through BindingSource1, so grid edits reach the DataSet rows that Update_DataBASE
' sends back. BGA_Zoom resizes the same grid, and FillingAlert reads the grid's current row.
Imports System.Data.OleDb

Partial Public Class PRJ_Tabella_RIEMPIMENTIevo_PERCORSI
    Inherits System.Windows.Forms.Form

    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Bound in Load_DataBASE through BindingSource1 to the "TABELLA_PERCORSI" table. FillingAlert
    ''' reads its current row, and BGA_Zoom rescales it.
    ''' </summary>
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents AllCabletrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Zoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1Button4 As C1.Win.C1Input.C1Button

    ' ADO.NET MANAGEMENT
    Dim TORMEDOR_connection As OleDbConnection
    ''' <summary>
    ''' Set together with the dataset and builder only after a successful Fill. Update_DataBASE
    ''' relies on all three describing the same query.
    ''' </summary>
    Dim TORMEDOR_dataadapter As OleDbDataAdapter
    Dim TORMEDOR_dataset As DataSet
    Dim TORMEDOR_builder As OleDbCommandBuilder
    ''' <summary>
    ''' Holds the query string most recently passed to Load_DataBASE, stored before the load is
    ''' tried, so it is kept even when that load fails.
    ''' </summary>
    Dim QRY_LAST_Query_TabellaRiempimentiPercorsi As String

    ' Variabili Zoom
    Dim TORMEDOR_Zoom_rowHeight As Integer
    Dim TORMEDOR_Zoom_recSelWidth As Integer
    Dim TORMEDOR_Zoom_fontSize As Single
    Dim TORMEDOR_Zoom_colWidths As ArrayList

    ''' <summary>
    ''' Scales the grid from the base values stored in the TORMEDOR_Zoom_ fields, never from the
    ''' current sizes, so repeated zooms do not compound. For example, a base font of 8 with pcnt
    ''' 1.5 gives 12.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        ' Any failure here leaves the steps already done in place. For example, the row height may
        ' change while the font does not.
        Try
            C1TrueDBGrid1.RowHeight = CInt(BGA_Zoom_rowHeight * pcnt)
            C1TrueDBGrid1.RecordSelectorWidth = CInt(BGA_Zoom_recSelWidth * pcnt)
            C1TrueDBGrid1.Styles("Normal").Font = New Font( _
                C1TrueDBGrid1.Styles("Normal").Font.FontFamily, _
                BGA_Zoom_fontSize * pcnt)

            ' Widths are matched to display columns by position, so the stored width list must
            ' hold one entry per display column, in display order. A shorter list throws partway
            ' through the loop. CInt rounds to the nearest whole number: a width of 75 at pcnt 1.2
            ' becomes 90.
            For I1 As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1 Step 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(I1).Width = CInt(CSng(BGA_Zoom_colWidths(I1)) * pcnt)
            Next I1
        Catch MESSAGGIO_errore As Exception
            ' The error text is copied to the clipboard and also shown to the user.
            Clipboard.Clear()
            Clipboard.SetText(MESSAGGIO_errore.Message)
            MessageBox.Show(MESSAGGIO_errore.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Raises at most one warning for the grid's current row. Levels "0" to "4", "0-1", "1-2" and
    ''' "3-4" warn when filling is above 300. Levels "5" to "9", "4-5" and "3-4-5" warn above 100.
    ''' "-" and any other level never warn. For example, a filling of 250 warns at level "6" but not
    ''' at level "2".
    ''' </summary>
    Private Sub FillingAlert()
        Try
            ' The level is compared as text, so a value such as "3-4" must match exactly, with no
            ' spaces, to be checked.
            Select Case C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString()
                Case "-"

                Case "0"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "1"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "2"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "3"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "4"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "5"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "6"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "7"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "8"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "9"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "0-1"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "1-2"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "3-4"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 300 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "4-5"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

                Case "3-4-5"
                    If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then _
                        MsgBox("Cabletray (" & C1TrueDBGrid1.Columns("PERCORSO").Value.ToString() & ") filling ALERT ...", _
                               MsgBoxStyle.Exclamation, "Pelrerio Info")

            End Select
        Catch MESSAGGIO_errore As Exception
            Clipboard.Clear()
            Clipboard.SetText(MESSAGGIO_errore.Message)
            MessageBox.Show(MESSAGGIO_errore.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The query must return the columns that are locked below. Because the command builder builds
    ''' the write commands from this SELECT, updates work only if it reads one table that has a
    ''' primary key.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            ' *****************
            ' Variabili locali
            ' *****************
            QRY_LAST_Query_TabellaRiempimentiPercorsi = QRY_STRING  ' determina come ultima query utilizzata

            ' *********************
            ' Carica ADO.NEt dataset 
            ' *********************
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                ' Legge dalla directory LOCAL (se esiste)
                TORMEDOR_connection = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
            Else
                ' Legge dalla directory NETWORK
                TORMEDOR_connection = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            End If

            Dim SQL_STRING As String = QRY_STRING

            TORMEDOR_connection.Open()
            ' The dataset and adapter are built in locals and stored in the fields only after Fill
            ' succeeds. If Fill throws, the fields still match the dataset the grid is bound to.
            Dim newDataset As DataSet = New DataSet()
            ' The adapter runs the query string exactly as passed in; nothing is added to or
            ' checked in it.
            Dim newAdapter As OleDbDataAdapter = New OleDbDataAdapter(SQL_STRING, TORMEDOR_connection)
            ' The builder creates the INSERT, UPDATE and DELETE commands from the adapter's SELECT
            ' when Update first needs them.
            Dim newBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(newAdapter)

            newAdapter.Fill(newDataset, "TABELLA_PERCORSI")
            TORMEDOR_dataset = newDataset : TORMEDOR_dataadapter = newAdapter : TORMEDOR_builder = newBuilder
            ' The same three objects are also stored in the BGA_ fields.
            BGA_dataset = TORMEDOR_dataset : BGA_dataadapter = TORMEDOR_dataadapter : BGA_builder = TORMEDOR_builder
            BindingSource1.DataSource = TORMEDOR_dataset
            BindingSource1.DataMember = "TABELLA_PERCORSI"

            C1TrueDBGrid1.DataSource = BindingSource1
            ' Bound under the same table name used in Fill and in Update_DataBASE. All three names
            ' must stay in step.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_PERCORSI", True)

            ' Closed right after loading; the adapter opens a closed connection itself on later
            ' Update calls and closes it again.
            TORMEDOR_connection.Close()

            ' Lock Columns
            C1TrueDBGrid1.Splits(0).DisplayColumns("PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("CODICE_PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("LUNGHEZZA_PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("LIVELLO_PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DIMENSIONE_PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("TIPO_PERCORSO").Locked = True

        Catch MESSAGGIO_errore As Exception
            ' The connection can be Nothing if its constructor failed on the first load. Otherwise
            ' it may have been opened before the failure.
            If Not IsNothing(TORMEDOR_connection) Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            ' Reads the name of the current method from the stack, so the message says where the
            ' error happened.
            Dim currentMethodName As String = (New System.Diagnostics.StackFrame).GetMethod.Name
            Dim StrMessaggio As String = MESSAGGIO_errore.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(StrMessaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & StrMessaggio)
            Clipboard.Clear()
            Clipboard.SetText(StrMessaggio)
        End Try
    End Sub

    Public Sub Update_DataBASE()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits an edit still open in the grid into its DataRow; without this, GetChanges
            ' would not see the cell being edited.
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row was added, changed or deleted, so the
            ' database is not contacted at all.
            If Not IsNothing(TORMEDOR_dataset.GetChanges()) Then
                ' Each row written successfully is marked unchanged, so a second call does not
                ' send it again.
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                ' Needs Load_DataBASE to have run; otherwise the dataset and adapter fields are
                ' Nothing and the error handler reports it. If a row fails, the rows written
                ' before it stay marked unchanged.
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_PERCORSI")
                ' Set after the Update call, so the Update above uses the commands the builder
                ' creates on its own.
                TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand()
            End If
            Me.Cursor = Cursors.Default
        Catch MESSAGGIO_errore As Exception
            ' Restores the cursor that was set to the wait cursor at the start, since the normal
            ' reset is skipped when an exception is thrown.
            Me.Cursor = Cursors.Default
            Dim currentMethodName As String = (New System.Diagnostics.StackFrame).GetMethod.Name
            Dim StrMessaggio As String = MESSAGGIO_errore.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(StrMessaggio, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & StrMessaggio)
            Clipboard.Clear()
            Clipboard.SetText(StrMessaggio)
        End Try
    End Sub

End Class
