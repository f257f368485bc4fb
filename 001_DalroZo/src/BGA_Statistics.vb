' Shows the STATISTICS_USERS table in a grid, lets the user decrypt its STATISTICS_INFO column in
' place, and writes edits back through an OleDb data adapter. Load fills the shared dataset and
' binds it, then applies grid layout from user settings. Decrypt rewrites each row's cell through
' the grid. Save first undoes changes made only by Decrypt, then sends the remaining changes to
' the database. Load must run before Decrypt or Save, since both use the dataset and adapter it
' creates.
Imports System.Data.OleDb

Public Class BGA_Statistics

    ''' <summary>
    ''' The connection, adapter and dataset are created in Load and reused by Save, so both handlers
    ''' see the same rows and SQL.
    ''' </summary>
    Dim BGA_connection As OleDbConnection
    Dim BGA_dataadapter As OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As OleDbCommandBuilder

#Region "Button MANAGEMENT"
    ''' <summary>
    ''' Closes without saving; dataset changes not yet written by Save are lost.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub
#End Region

#Region "FORM MANAGEMENT"
    Private Sub Events_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()

            DataGridView1.ForeColor = Color.Black

            Dim STR_SQL As String
            STR_SQL = " Select * From STATISTICS_USERS ORDER BY ID"

            ' The connection string comes from user settings.
            BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            BGA_dataset = New DataSet
            BGA_dataadapter = New OleDbDataAdapter(STR_SQL, BGA_connection)
            ' The builder derives INSERT, UPDATE and DELETE commands from the SELECT; it needs a
            ' key column in the returned table to build UPDATE and DELETE.
            BGA_builder = New OleDbCommandBuilder(BGA_dataadapter)
            BGA_dataadapter.Fill(BGA_dataset, "STATISTICS_USERS")
            Me.BindingSource1.DataSource = BGA_dataset
            Me.BindingSource1.DataMember = "STATISTICS_USERS"
            ' Mono's grid binds its designer columns only when it takes its source: it takes it again, now with the table.
            DataGridView1.DataSource = Nothing : DataGridView1.DataSource = BindingSource1
            ' The adapter reopens a closed connection on its own during Update, so it can be
            ' closed right after Fill.
            BGA_connection.Close()
            ' Every loaded row starts Unchanged, so Save only sees edits made after loading.
            BGA_dataset.AcceptChanges()

            ' With rows ordered by ID, the last row is the one with the highest ID.
            Me.BindingSource1.MoveLast()

            BGA_Settings_GRID1()

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New StackFrame
            Dim mb As System.Reflection.MethodBase = st.GetMethod()
            Dim errESTESO As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errESTESO)
            MsgBox(errESTESO, MsgBoxStyle.Critical, "DalroZo error information ...")

            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errESTESO)
        End Try
    End Sub
#End Region

#Region "GRID MANAGEMENT"
    Private Sub BGA_Settings_GRID1()
        Try
            Application.DoEvents()

            ' Each setting value is matched exactly; a value that matches no branch leaves the
            ' grid's sizing or selection mode as it is.
            If My.Settings.BGA_AutoSizeColumnsMode = "All Cells" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ElseIf My.Settings.BGA_AutoSizeColumnsMode = "All Cells Header" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader)
            ElseIf My.Settings.BGA_AutoSizeColumnsMode = "Column Header" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.ColumnHeader)
            ElseIf My.Settings.BGA_AutoSizeColumnsMode = "Displayed Cells" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ElseIf My.Settings.BGA_AutoSizeColumnsMode = "Displayed Cells Header" Then
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader)
            ElseIf My.Settings.BGA_AutoSizeColumnsMode = "None" Then
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If

            If My.Settings.BGA_GridSelectionMode = "Cell Select" Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
            ElseIf My.Settings.BGA_GridSelectionMode = "Full Row Select" Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New StackFrame
            Dim mb As System.Reflection.MethodBase = st.GetMethod()
            Dim errESTESO As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errESTESO)
            MsgBox(errESTESO, MsgBoxStyle.Critical, "DalroZo error information ...")

            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errESTESO)
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    ''' <summary>
    ''' Reapplies the settings on every click, so the Displayed Cells modes resize to the rows
    ''' visible at that moment.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        Try
            BGA_Settings_GRID1()
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New StackFrame
            Dim mb As System.Reflection.MethodBase = st.GetMethod()
            Dim errESTESO As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errESTESO)
            MsgBox(errESTESO, MsgBoxStyle.Critical, "DalroZo error information ...")

            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errESTESO)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event, even with an empty body, stops the grid from showing its default dialog
    ''' for cell value errors.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub
#End Region

#Region "Data decrypt"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Cursor = Cursors.WaitCursor


            ' True whenever the grid holds at least one row.
            If (Me.DataGridView1.Rows.Count - 1) <> -1 Then
                Dim I As Integer
                For I = 0 To Me.DataGridView1.Rows.Count - 1
                    ' Moving the binding position makes that row the grid's CurrentRow, so the
                    ' next line reads and writes row I.
                    BindingSource1.Position = I
                    ' Writing the decrypted text marks the row as modified; Save puts such rows back
                    ' to the stored text. A null cell makes CStr throw, which ends the loop at that row.
                    DataGridView1.CurrentRow.Cells("STATISTICS_INFO").Value = BGA_cry.BGA_Crypto.Decrypt(CStr(DataGridView1.CurrentRow.Cells("STATISTICS_INFO").Value), My.Settings.BGA_CryptoKEY)
                Next
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New StackFrame
            Dim mb As System.Reflection.MethodBase = st.GetMethod()
            ' StackFrame with no arguments describes the current method, so the text names this
            ' handler, e.g. "message" then "(BGA_Statistics - Button1_Click)".
            Dim errESTESO As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errESTESO)
            MsgBox(errESTESO, MsgBoxStyle.Critical, "DalroZo error information ...")

            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errESTESO)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' Commits any cell still being edited into its DataRow, so RowState below reflects it.
            BindingSource1.EndEdit()
            ' Rows changed only by Decrypt get their stored text back, so Save never writes the
            ' decrypted text; deleted rows keep the stored text their DELETE compares with.
            For Each BGA_row As DataRow In BGA_dataset.Tables("STATISTICS_USERS").Rows
                ' Example: stored "X" decrypts to "abc"; after Decrypt the row holds "abc", which
                ' equals Decrypt("X"), so the row goes back to "X" and Unchanged. If the user
                ' changed it to "abcd", it stays Modified and that text is written. A null value
                ' makes CStr throw, and nothing is saved.
                If BGA_row.RowState = DataRowState.Modified AndAlso CStr(BGA_row("STATISTICS_INFO")) = BGA_cry.BGA_Crypto.Decrypt(CStr(BGA_row("STATISTICS_INFO", DataRowVersion.Original)), My.Settings.BGA_CryptoKEY) Then BGA_row.RejectChanges()
            Next
            Dim BGA_builder As New OleDbCommandBuilder(BGA_dataadapter)

            ' GetChanges returns Nothing when no row is added, modified or deleted, which skips
            ' the database call.
            If IsNothing(BGA_dataset.GetChanges()) = False Then
                ' Rows written successfully become Unchanged, so a second Save does not send them
                ' again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "STATISTICS_USERS")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                BGA_dataset.AcceptChanges()
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New StackFrame
            Dim mb As System.Reflection.MethodBase = st.GetMethod()
            Dim errESTESO As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & mb.Name & ")"
            Clipboard.SetText(errESTESO)
            MsgBox(errESTESO, MsgBoxStyle.Critical, "DalroZo error information ...")

            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errESTESO)
        End Try
    End Sub
#End Region

End Class
