' Loads the whole TABELLA_EVENTI table into a DataSet through an OleDb adapter, shows it in
' DataGridView1 through BindingSource1, and writes any grid edits back to the database when the
' form closes. Load creates the connection, adapter, builder and dataset fields that FormClosed
' later reuses, so a save can only work after Load has succeeded. Column sizing and selection mode
' come from two string settings, applied after loading and again on each grid click. Every handler
' reports errors the same way: it copies the message to the clipboard, shows it and logs it
' through TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO.
Imports System.Data.OleDb
Imports System.Data
Imports System.Object
Imports System.Windows.Forms.DataGridView
Imports System.Drawing.SystemIcons
Imports System.Reflection
Imports <xmlns:ns="urn:schemas-microsoft-com:office:smarttags">

Public Class TORMEDOR_Events
    ''' <summary>
    ''' Open only while Load runs Fill; on Update the adapter opens the closed connection itself and
    ''' closes it again.
    ''' </summary>
    Private TORMEDOR_connection As OleDbConnection
    Private TORMEDOR_dataadapter As OleDbDataAdapter
    ''' <summary>
    ''' Holds one table named "TABELLA_EVENTI"; Fill, DataMember and Update all use that name, so
    ''' they must stay in step.
    ''' </summary>
    Private TORMEDOR_dataset As DataSet
    ''' <summary>
    ''' Builds the INSERT, UPDATE and DELETE commands from the SELECT, which needs a key column in
    ''' the result.
    ''' </summary>
    Private TORMEDOR_builder As OleDbCommandBuilder

    ''' <summary>
    ''' Closing raises FormClosed, so this button also saves any edits.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TORMEDOR_Events_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try

            '*******************************************************************************************************************************************
            '   scrive nella tabella degli eventi il contenuto del dataset
            '*******************************************************************************************************************************************
            DataGridView1.Visible = False
            ' Commits the row still being edited into the DataTable; without it the last cell edit
            ' would be missing from GetChanges.
            BindingSource1.EndEdit()
            Dim bgas_builder As New OleDb.OleDbCommandBuilder(TORMEDOR_dataadapter)
            ' GetChanges returns Nothing when no row was added, changed or deleted, so an
            ' untouched grid causes no database round trip.
            If Not IsNothing(TORMEDOR_dataset.GetChanges) Then
                TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                ' Each changed row is sent with the builder's commands, and each row that succeeds
                ' is marked unchanged right away.
                TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_EVENTI")
                TORMEDOR_dataadapter.UpdateCommand = bgas_builder.GetUpdateCommand
                TORMEDOR_dataset.AcceptChanges()
            End If

        Catch ex As Exception
            ' The Catch blocks below follow one pattern; this one covers a failed save.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' Names the method holding this Catch, e.g. "(TORMEDOR_Events - Events_Load)".
            Dim mb As MethodBase = New StackFrame().GetMethod()
            ' For example "Syntax error" followed by a new line and "(TORMEDOR_Events -
            ' TORMEDOR_Events_FormClosed)".
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errore)
            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub

    Private Sub Events_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            System.Windows.Forms.Application.DoEvents()

            '**************************************************************************************************************
            '           configurazione Grid
            '**************************************************************************************************************
            DataGridView1.ForeColor = Color.Black

            '***********************************************************************************************************************************
            '       apertura tabella TABELLA_EVENTI
            '***********************************************************************************************************************************
            Dim strSQL4 As String = " Select * From TABELLA_EVENTI ORDER BY ID"
            ' The connection string comes from the application settings.
            TORMEDOR_connection = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection.Open()
            TORMEDOR_dataset = New DataSet
            TORMEDOR_dataadapter = New OleDbDataAdapter(strSQL4, TORMEDOR_connection)
            TORMEDOR_builder = New OleDbCommandBuilder(TORMEDOR_dataadapter)
            ' With three rows in the database this creates a three-row table, sorted by ID.
            TORMEDOR_dataadapter.Fill(Me.TORMEDOR_dataset, "TABELLA_EVENTI")
            BindingSource1.DataSource = TORMEDOR_dataset
            BindingSource1.DataMember = "TABELLA_EVENTI"
            ' Mono's grid binds its designer columns only when it takes its source: it takes it again, now with the table.
            DataGridView1.DataSource = Nothing : DataGridView1.DataSource = BindingSource1
            TORMEDOR_connection.Close()
            ' Marks every loaded row as unchanged, so at close GetChanges sees only what the user
            ' did.
            TORMEDOR_dataset.AcceptChanges()
            ' Because of ORDER BY ID this selects the row with the highest ID; on an empty table
            ' nothing moves.
            BindingSource1.MoveLast()

            TORMEDOR_Settings_GRID1()

        Catch ex As Exception
            ' Closes the connection if Open succeeded but Fill or a binding step threw.
            If TORMEDOR_connection IsNot Nothing Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim mb As MethodBase = New StackFrame().GetMethod()
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errore)
            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub

    Private Sub TORMEDOR_Settings_GRID1()
        Try
            System.Windows.Forms.Application.DoEvents()
            ' Only an exact match of these strings has an effect; any other value leaves column
            ' sizing as it is. "All Cells Header" maps to AllCellsExceptHeader.
            If My.Settings.TORMEDOR_AutoSizeColumnsMode = "All Cells" Then
                ' AutoResizeColumns sizes the columns once, based on the current content, and
                ' later data changes do not resize them.
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ElseIf My.Settings.TORMEDOR_AutoSizeColumnsMode = "All Cells Header" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader)
            ElseIf My.Settings.TORMEDOR_AutoSizeColumnsMode = "Column Header" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.ColumnHeader)
            ElseIf My.Settings.TORMEDOR_AutoSizeColumnsMode = "Displayed Cells" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ElseIf My.Settings.TORMEDOR_AutoSizeColumnsMode = "Displayed Cells Header" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader)
            ElseIf My.Settings.TORMEDOR_AutoSizeColumnsMode = "None" Then
                ' Unlike the other choices, this sets the grid's ongoing mode instead of resizing
                ' once.
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If
            ' Any value other than these two leaves the grid's current selection mode.
            If My.Settings.TORMEDOR_GridSelectionMode = "Cell Select" Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
            ElseIf My.Settings.TORMEDOR_GridSelectionMode = "Full Row Select" Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim mb As MethodBase = New StackFrame().GetMethod()
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errore)
            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        Try
            ' Runs again on every click, so the displayed-cells modes fit the rows now scrolled
            ' into view.
            Call TORMEDOR_Settings_GRID1()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim mb As MethodBase = New StackFrame().GetMethod()
            Dim errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errore)
            MsgBox(errore, vbCritical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errore)
        End Try
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub
End Class
