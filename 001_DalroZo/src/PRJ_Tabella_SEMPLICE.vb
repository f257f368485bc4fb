Imports System.Data.OleDb

''' <summary>
''' The plainest editor of one table of the project: Plant Unit (TABELLA_PLANT_UNIT, which the Work Progress dropdown
''' reads) and Reel (TABELLA_BOBINE). Rows are added on the grid's last row, edited in place and deleted with the
''' Delete key; Save writes them back, and closing offers to save what is left.
''' </summary>
Public Class PRJ_Tabella_SEMPLICE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are created in code rather than by a designer, and laid out in the constructor.
    ''' </summary>
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents ToolStripButton1 As New ToolStripButton("&Save")
    Friend WithEvents ToolStripButton2 As New ToolStripButton("&Exit")
    Friend WithEvents BindingSource1 As New BindingSource
    Friend WithEvents C1TrueDBGrid1 As New C1.Win.C1TrueDBGrid.C1TrueDBGrid

    ''' <summary>
    ''' Used both as the DataTable name and, pasted as it is, in the SELECT text, so it has to be a
    ''' plain table name that has an ID column.
    ''' </summary>
    Private ReadOnly TABELLA As String
    Private BGA_dataadapter As OleDbDataAdapter
    Private BGA_dataset As DataSet
    Private BGA_builder As OleDbCommandBuilder

    Public Sub New(ByVal TABELLA As String, ByVal TITOLO As String)
        Me.TABELLA = TABELLA
        Me.Name = "PRJ_Tabella_SEMPLICE"
        Me.Text = TITOLO
        C1TrueDBGrid1.Dock = DockStyle.Fill
        C1TrueDBGrid1.AllowAddNew = True
        C1TrueDBGrid1.AllowDelete = True
        ToolStrip1.Items.AddRange(New ToolStripItem() {ToolStripButton1, ToolStripButton2})
        ' The grid is added before the tool strip: docking handles the last-added control first,
        ' so the strip takes the top edge and the grid fills the rest.
        Controls.Add(C1TrueDBGrid1)
        Controls.Add(ToolStrip1)
    End Sub

    Private Sub PRJ_Tabella_SEMPLICE_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            BGA_dataset = New DataSet
            ' The connection is not opened here; Fill and Update open and close it themselves.
            BGA_dataadapter = New OleDbDataAdapter("SELECT * FROM " & TABELLA & " ORDER BY ID", New OleDbConnection(My.Settings.BGA_PRJ_strConn))
            BGA_builder = New OleDbCommandBuilder(BGA_dataadapter)
            BGA_dataadapter.Fill(BGA_dataset, TABELLA)
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = TABELLA
            C1TrueDBGrid1.SetDataBinding(BindingSource1, TABELLA, True)
            ' ID is shown but locked, because the rows are ordered by it.
            C1TrueDBGrid1.Splits(0).DisplayColumns("ID").Locked = True
            RegistrazioneEVENTO("OPEN " & Me.Text)
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the row being edited, so that GetChanges includes it.
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges) Then BGA_dataadapter.Update(BGA_dataset, TABELLA)
            ' The saved rows are shown again (a row just added takes its ID), so a later edit of them saves.
            BGA_dataset.Tables(TABELLA).Clear()
            BGA_dataadapter.Fill(BGA_dataset, TABELLA)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        Close()
    End Sub

    ''' <summary>
    ''' BGA_dataset is checked because it is Nothing if the form closes before Load has assigned it.
    ''' </summary>
    Private Sub PRJ_Tabella_SEMPLICE_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            BindingSource1.EndEdit()
            If BGA_dataset IsNot Nothing AndAlso Not IsNothing(BGA_dataset.GetChanges) Then
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    BGA_dataadapter.Update(BGA_dataset, TABELLA)
                End If
            End If
            RegistrazioneEVENTO("CLOSE " & Me.Text)
        Catch ex As Exception
            Errore(ex, New StackFrame().GetMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' The single error path for this form: it restores the cursor, then copies, shows and logs the
    ''' message, which names the form and the method.
    ''' </summary>
    Private Sub Errore(ByVal ex As Exception, ByVal metodo As String)
        Me.Cursor = Cursors.Default
        Dim msgERR As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & metodo & ")"
        Clipboard.Clear()
        Clipboard.SetText(msgERR)
        MsgBox(msgERR, MsgBoxStyle.Critical, "DalroZo error information ...")
        RegistrazioneEVENTO("Error: " & msgERR)
    End Sub

End Class
