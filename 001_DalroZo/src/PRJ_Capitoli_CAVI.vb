Imports System.Data.OleDb
Imports System.Reflection

''' <summary>
''' The chapters of the table of cables (CAPITOLI_TABELLA_CAVI): which chapter each reference board goes in.
''' The cable table filters on it (Tools > Filtered Data) and the work progress checks it.
''' </summary>
Public Class PRJ_Capitoli_CAVI

    ''' <summary>
    ''' These fields hold the loaded chapters and are used by Load, Save and the closing prompt.
    ''' </summary>
    Dim BGA_connection As OleDbConnection
    Dim BGA_dataadapter As OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As OleDbCommandBuilder

    Private Sub PRJ_Capitoli_CAVI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()
            BGA_dataset = New DataSet()
            ' The rows are ordered by chapter, then by board within each chapter.
            BGA_dataadapter = New OleDbDataAdapter("SELECT * FROM CAPITOLI_TABELLA_CAVI ORDER BY CAPITOLO, QUADRO", BGA_connection)
            ' The builder generates the insert, update and delete commands that Save's Update
            ' sends.
            BGA_builder = New OleDbCommandBuilder(BGA_dataadapter)
            BGA_dataadapter.Fill(BGA_dataset, "CAPITOLI_TABELLA_CAVI")
            ' The connection is closed right after Fill. The adapter opens and closes it again by
            ' itself for Update and for the refill in Save.
            BGA_connection.Close()

            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "CAPITOLI_TABELLA_CAVI"
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "CAPITOLI_TABELLA_CAVI", True)
            ' ID stays in the table but is hidden, because it is the key the builder's commands
            ' use.
            C1TrueDBGrid1.Splits(0).DisplayColumns("ID").Visible = False
            RegistrazioneEVENTO("OPEN " & Me.Text)
        Catch ex As Exception
            ' The connection is closed only if it was created before the failure.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            MostraErrore(ex, New StackFrame().GetMethod())
        End Try
    End Sub

    ''' <summary>Save: the added, changed and deleted chapters.</summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            ' The grid's edit is ended first, then the binding source's, so a value still being
            ' typed reaches the dataset before GetChanges looks.
            C1TrueDBGrid1.EditActive = False
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                ' With AcceptChangesDuringUpdate each row sent is marked unchanged, so GetChanges
                ' no longer returns it.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "CAPITOLI_TABELLA_CAVI")
                ' The saved rows are shown again (a chapter just added takes its ID), so a later edit of them saves.
                BGA_dataset.Tables("CAPITOLI_TABELLA_CAVI").Clear()
                BGA_dataadapter.Fill(BGA_dataset, "CAPITOLI_TABELLA_CAVI")
            End If
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod())
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Closing goes through FormClosed, which offers to save.
        Me.Close()
    End Sub

    ''' <summary>Closing offers to save the changes not saved yet.</summary>
    Private Sub PRJ_Capitoli_CAVI_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            C1TrueDBGrid1.EditActive = False
            BindingSource1.EndEdit()
            ' The dataset check lets the form close even when Load failed before creating the
            ' dataset.
            If Not IsNothing(BGA_dataset) AndAlso Not IsNothing(BGA_dataset.GetChanges()) Then
                If MessageBox.Show("The CHAPTER database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' Saving goes through the Save button's handler, so the same save and refill
                    ' run. Answering No leaves the changes unsaved when the form goes.
                    ToolStripButton1_Click(sender, e)
                End If
            End If
            RegistrazioneEVENTO("CLOSE " & Me.Text)
        Catch ex As Exception
            MostraErrore(ex, New StackFrame().GetMethod())
        End Try
    End Sub

    ''' <summary>
    ''' The MethodBase comes from the caller's own StackFrame, so the report names the handler that
    ''' failed. The message is copied to the clipboard, shown and logged.
    ''' </summary>
    Private Sub MostraErrore(ByVal ex As Exception, ByVal metodo As MethodBase)
        Cursor = Cursors.Default
        Clipboard.Clear()
        Dim stringaErrore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & metodo.Name & ")"
        Clipboard.SetText(stringaErrore)
        MsgBox(stringaErrore, MsgBoxStyle.Critical, "DalroZo error information ...")
        Call BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & stringaErrore)
    End Sub
End Class
