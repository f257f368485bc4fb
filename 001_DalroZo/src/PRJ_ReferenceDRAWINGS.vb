' Shows the REFERENCE_DRAWINGS table in an editable grid and writes the edits back to the database
' when the form closes. Form1_Load fills one DataSet through an OleDb adapter and binds it to the
' grid through BindingSource1. The adapter and the DataSet stay in fields, so FormClosed can send
' the pending changes back through the same adapter. Adding drawings from the clipboard takes two
' steps in order: Button2 appends marker rows, then Button1 pastes tab-separated text starting at
' the first marker row. Every handler reports a failure the same way: a message box, a copy of the
' text on the clipboard and an event-log entry.
Imports System.Windows.Forms
Imports System.Data
Imports System.Math
Imports System
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Reflection

Public Class PRJ_ReferenceDRAWINGS

    ''' <summary>
    ''' Created by Form1_Load and reused by FormClosed. The connection is open only while the table
    ''' is filled, because the adapter opens and closes it again by itself when it saves.
    ''' </summary>
    Dim BGA_connection As System.Data.OleDb.OleDbConnection
    Dim BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As OleDbCommandBuilder

    Private Sub PRJ_ReferenceDRAWINGS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            Dim CurrentCol As Integer = 0
            Dim CurrentRow As Integer = 0

            CurrentRow = BindingSource1.Position
            CurrentCol = DataGridView1.CurrentCellAddress.X

            ' Commits the cell or new row still being edited, so that it is counted among the
            ' changes below.
            BindingSource1.EndEdit()

            Dim mybuilder As OleDbCommandBuilder = New OleDbCommandBuilder(BGA_dataadapter)
            ' GetChanges returns Nothing when no row was added, edited or deleted, so closing
            ' without edits writes nothing.
            Dim ds As DataSet = CType(BGA_dataset.GetChanges(), DataSet)

            If Not IsNothing(ds) Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                ' Update sends an insert, update or delete for each changed row, using commands
                ' that the command builder attached to the adapter generates from the SELECT. With
                ' AcceptChangesDuringUpdate set, each row is marked unchanged as soon as it is
                ' saved.
                BGA_dataadapter.Update(BGA_dataset, "REFERENCE_DRAWINGS")
                BGA_dataadapter.UpdateCommand = mybuilder.GetUpdateCommand()
                BGA_dataset.AcceptChanges()
            End If

        Catch ex As Exception
            ' If Form1_Load failed, the adapter and the DataSet are Nothing, so the save fails and
            ' is only reported; the form closes anyway.
            Cursor = Cursors.Default
            Clipboard.Clear()
            ' The method name is taken from the current stack frame, so the report names the
            ' handler it came from.
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim stringaErrore As String
            stringaErrore = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(stringaErrore)
            MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Lets pending window messages, such as painting, be processed before the query blocks
            ' the UI thread.
            System.Windows.Forms.Application.DoEvents()

            DataGridView1.ForeColor = Color.Black

            ' The command builder needs the table's key among the selected columns to build its
            ' update and delete commands.
            Dim strSQL As String = " Select * From REFERENCE_DRAWINGS ORDER BY DRAWING_ID"
            BGA_connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            BGA_dataset = New DataSet()
            BGA_dataadapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, BGA_connection)
            BGA_builder = New System.Data.OleDb.OleDbCommandBuilder(BGA_dataadapter)
            BGA_dataadapter.Fill(BGA_dataset, "REFERENCE_DRAWINGS")


            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "REFERENCE_DRAWINGS"
            ' Bound again to the filled source: Mono's grid takes the fields only when it is bound to one.
            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = BindingSource1

            BGA_connection.Close()
            ' Marks every filled row as unchanged, so that GetChanges in FormClosed holds only
            ' what the user did.
            BGA_dataset.AcceptChanges()


        Catch ex As Exception
            ' Closes the connection when the failure came after Open, for example in Fill.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim stringaErrore As String
            stringaErrore = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(stringaErrore)
            MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
        End Try
    End Sub

    ''' <summary>
    ''' A row just added becomes the current one, and the grid is drawn again from the list once the add is done, as
    ''' on .NET: Mono's BindingSource leaves the position where it was (so FormClosed's EndEdit missed the last new
    ''' row), and Mono's grid shows every committed new row twice.
    ''' </summary>
    Private Sub BindingSource1_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles BindingSource1.ListChanged
        ' Only an add at the end of the list qualifies. With 5 rows, the AddNew from Button2
        ' raises NewIndex 4 = Count - 1; an insert elsewhere leaves the position alone.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso e.NewIndex = BindingSource1.Count - 1 Then
            BindingSource1.Position = e.NewIndex
            ' Deferred with BeginInvoke, so the reset runs after the add has finished rather than
            ' inside it.
            BeginInvoke(New MethodInvoker(Sub() BindingSource1.ResetBindings(False)))
        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Fits column widths to the rows on screen each time the selection moves, so the
            ' widths follow newly typed or pasted values.
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim stringaErrore As String
            stringaErrore = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(stringaErrore)
            MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Closing raises FormClosed, which saves the pending changes.
            Me.Close()
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim stringaErrore As String
            stringaErrore = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(stringaErrore)
            MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
        End Try
    End Sub

    ''' <summary>
    ''' Because a handler is attached, the grid shows no default dialog for a value it cannot store
    ''' in a cell.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' PASSO 3
            ' Pasting starts at the first row inserted by Step 1 ("....."), so the drawings already
            ' listed stay; with no such row this throws and the error is reported below.
            Dim primo As Integer = 0
            ' Appending "" turns a Nothing or DBNull cell into text, so empty cells compare
            ' without failing.
            While primo < DataGridView1.Rows.Count AndAlso DataGridView1(0, primo).Value & "" <> "....."
                primo += 1
            End While
            ' The CurrentCell assignment also selects this cell, so the SelectedCells reads below
            ' return the marker row and column 0.
            Me.DataGridView1.CurrentCell = DataGridView1(0, primo)
            ' * The insertion point is based on the currentcell
            Dim rowsArr() As String = Clipboard.GetText.Split(New Char() {Chr(13)})
            Dim colArr() As String
            Dim r, c As Int32
            Dim iRow, iCol As Integer
            iRow = DataGridView1.SelectedCells(0).RowIndex
            iCol = DataGridView1.SelectedCells(0).ColumnIndex
            ' For the clipboard text "A<tab>B<CR><LF>C<tab>D<CR><LF>", splitting on CR gives
            ' "A<tab>B", "<LF>C<tab>D" and "<LF>". The last piece is skipped, and the first two
            ' fill two rows across two columns.
            For r = 0 To rowsArr.Length - 1
                ' * Avoid last empty line (after the last CR only the LF of the CR/LF pair is left)
                If rowsArr(r).Trim(Chr(10)) = "" Then Continue For
                ' * tab is the delimiter symbol
                colArr = rowsArr(r).Split(New Char() {Chr(9)})

                c = iCol
                For cCtr As Integer = 0 To colArr.Length - 1
                    ' Fields beyond the last grid column are dropped.
                    If c > DataGridView1.ColumnCount - 1 Then Exit For
                    ' Running past the last grid row ends the whole paste with no message, and no
                    ' rows are added. There must be enough rows from the first marker down for
                    ' every clipboard line.
                    If iRow > DataGridView1.Rows.Count - 1 Then Exit Sub
                    ' TrimStart removes the LF left over from the CR/LF pair and any leading
                    ' spaces.
                    DataGridView1(c, iRow).Value = colArr(cCtr).TrimStart
                    c += 1
                Next
                iRow += 1

            Next
        Catch ex As Exception
            Cursor = Cursors.Default
            ' After a failure the clipboard holds the error text instead of the copied data, so
            ' the data must be copied again before retrying.
            Clipboard.Clear()
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim stringaErrore As String
            stringaErrore = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(stringaErrore)
            MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            'PASSO 1
            BindingSource1.AddNew()("DRAWING_NUMBER") = "....."
            ' Repaints the grid so the new marker row shows at once.
            Me.DataGridView1.Refresh()
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim stringaErrore As String
            stringaErrore = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(stringaErrore)
            MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
        End Try
    End Sub
End Class
