Imports System.Data.OleDb

''' <summary>
''' Project db System - Reel Code: the project's reel types (ANAGRAFICA_BOBINE) in a grid, the plainest form of the
''' catalogue family: list, add, edit and delete rows, written to the database by Save (or by the prompt on closing).
''' </summary>
Public Class PRJ_Anag_BOBINE
    ''' <summary>
    ''' These hold the connection, adapter, dataset and builder of the last load, shared by
    ''' Load_DataBASE, Verifica_Modifiche_DataBASE and Save. The builder is kept with its adapter so
    ''' Update has the insert, update and delete commands it generates from the query.
    ''' </summary>
    Private BGA_connection As OleDbConnection
    Private BGA_dataadapter As OleDbDataAdapter
    Private BGA_dataset As DataSet
    Private BGA_builder As OleDbCommandBuilder

    ''' <summary>Fills the dataset from the query; the builder makes the commands Save sends back.</summary>
    Public Sub Load_DataBASE(QRY_STRING As String)
        Try
            ' A new connection is made on each load. It is opened for Fill and closed again, and
            ' Update later opens and closes it by itself.
            BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDbDataAdapter(QRY_STRING, BGA_connection)
            ' The builder needs the query to return the table's key (Select * brings ID) to write
            ' updates and deletes.
            Dim newBuilder As New OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "ANAGRAFICA_BOBINE")
            ' Stored only after Fill succeeds, so a failed load leaves the fields matching the grid.
            BGA_dataset = newDataset
            BGA_dataadapter = newAdapter
            BGA_builder = newBuilder
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "ANAGRAFICA_BOBINE"
            ' Each load rebinds the grid to the new dataset's table.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "ANAGRAFICA_BOBINE", True)
            BGA_connection.Close()
        Catch ex As Exception
            ' The connection is closed only if it was created; the error then goes to Errore.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>Asks whether to save the pending changes, if any.</summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            ' EndEdit pushes the cell still being edited into the dataset, so GetChanges also sees
            ' it.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row was added, changed or deleted, and then no
            ' question is asked.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Zaldenix Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    ' Answering No leaves the changes only in the dataset, which goes away with
                    ' the closing form.
                    BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_BOBINE")
                End If
            End If
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub PRJ_Anag_BOBINE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The grid layout is read from the XML file beside the program, before the data is
            ' bound. FormClosed writes it back, so the column settings carry over between
            ' openings.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_BOB.Grd-01.xml")
            Load_DataBASE("Select * From ANAGRAFICA_BOBINE ORDER BY ID")
            Call RegistrazioneEVENTO("OPEN " & Me.Text)
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub PRJ_Anag_BOBINE_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The save prompt runs first, before the layout is written and CLOSE is logged.
            Verifica_Modifiche_DataBASE()
            C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_ANA_BOB.Grd-01.xml")
            Call RegistrazioneEVENTO("CLOSE " & Me.Text)
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        ' Any column edit, or the delete button, enables Save; Save disables it again after
        ' writing.
        SaveDBbutton.Enabled = True
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        SaveDBbutton.Enabled = True
    End Sub

    Private Sub SaveDBbutton_Click(sender As Object, e As EventArgs) Handles SaveDBbutton.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            ' Update sends each added, changed and deleted row through the builder's commands.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                BGA_dataadapter.Update(BGA_dataset, "ANAGRAFICA_BOBINE")
            End If
            ' On failure the button stays enabled, and Errore restores the cursor.
            SaveDBbutton.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is the shared error report: the message, with the form and method name, is put on the
    ''' clipboard, shown and logged.
    ''' </summary>
    Private Sub Errore(ByVal ex As Exception, ByVal metodo As String)
        Me.Cursor = Cursors.Default
        Dim msgERR As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & metodo & ")"
        Clipboard.Clear()
        Clipboard.SetText(msgERR)
        MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
        Call RegistrazioneEVENTO("Error: " & msgERR)
    End Sub
End Class
