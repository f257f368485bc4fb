Imports System.Data.OleDb

''' <summary>
''' The members of the cabletray table that its file calls and does not hold (load, save prompt, status,
''' search), written after their same-named models in PRJ_Work_PROGRESS_PERCORSIevo; the left grid edits
''' TABELLA_PERCORSI through BGA_dataset, the right grid lists the TABELLA_RIEMPIMENTI cables of the current
''' tray.
''' </summary>
Partial Public Class PRJ_Tabella_PERCORSIevo

    ''' <summary>Cables of the current tray (right grid).</summary>
    Private BGA_dataset_db2 As DataSet

    ''' <summary>
    ''' Runs on open, in this order: bind both grids, restore the left grid's column layout from the
    ''' XML file next to the executable (written back when the window closes), read the trays,
    ''' recompute each tray's fill, read the trays again, then fill the status bar and the right
    ''' grid for the current row.
    ''' </summary>
    Private Sub PRJ_Tabella_PERCORSIevo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Me.C1TrueDBGrid1.DataSource = Me.BindingSource1
            Me.C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_PER.Grd-01.xml")
            Me.C1TrueDBGrid2.DataSource = Me.BindingSource2

            ' The fill of every tray is recomputed from the cables routed in it before the table is shown.
            Load_DataBASE("SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO ")
            ' Each value is passed as text, so a DBNull cell arrives as an empty string; the type
            ' is upper-cased before it is passed.
            For Riga As Integer = 0 To BGA_dataset.Tables("TABELLA_PERCORSI").Rows.Count - 1
                With BGA_dataset.Tables("TABELLA_PERCORSI").Rows(Riga)
                    Ricalcolo_Riempimento_Percorso(.Item("PERCORSO").ToString, .Item("RIEMPIMENTO_PERCORSO").ToString, .Item("TIPO_PERCORSO").ToString.ToUpper, .Item("DIMENSIONE_PERCORSO").ToString, .Item("LUNGHEZZA_PERCORSO").ToString, .Item("LIVELLO_PERCORSO").ToString)
                End With
            Next
            ' Reads the table again after the loop, so the grid is bound to a new BGA_dataset read
            ' once every tray has been through the recomputation.
            Load_DataBASE("SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO ")
            ' Needs the grid already bound: it reads the current row, which after the rebinding is
            ' the first one.
            Aggiorna_Dati_Griglia()
            ' The tray name is put into the SQL text with each apostrophe doubled, so a name such
            ' as O'1 becomes 'O''1' and stays one literal.
            Load_DataBASE_CAVI("Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO ")
            ' Loading does not count as an edit: Save is turned back on only by a cell edit, an
            ' added row or a delete.
            ToolStripButton1.Enabled = False

            ' Undocked at its docked size, so the code window can open beside it.
            Dim L As Integer = Me.Size.Width
            Dim H As Integer = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New Size(L, H)
            Me.Location = New Point(0, 0)
            DimW.Visible = False
            DimH.Visible = False
            ' The visual style is kept as a setting and converted with CInt to the grid's style
            ' value.
            Me.C1TrueDBGrid1.VisualStyle = CInt(My.Settings.TORMEDOR_VisualStyle)
            Me.C1TrueDBGrid2.VisualStyle = CInt(My.Settings.TORMEDOR_VisualStyle)
            RegistrazioneEVENTO("OPEN " & Me.Text)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ' StackFrame() with no arguments describes the method that is running, so the text
            ' names this form and this handler; the same text is shown, logged and copied to the
            ' clipboard.
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save the trays first, then closes the code window found by the Name that its
    ''' constructor sets, then stores the grid layout.
    ''' </summary>
    Private Sub PRJ_Tabella_PERCORSIevo_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Verifica_Modifiche_DataBASE()
            For Counter As Integer = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(Counter).Name.ToString = "PRJ_Tabella_PERCORSIevo_ANAG" Then
                    ' Closing removes the form from OpenForms, while the loop's upper bound was
                    ' computed once; Exit For stops before the loop reads the shorter collection.
                    Application.OpenForms.Item(Counter).Close()
                    Exit For
                End If
            Next Counter
            Me.C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_PER.Grd-01.xml")
            RegistrazioneEVENTO("CLOSE " & Me.Text)
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the tray dataset, adapter and command builder, which Verifica_Modifiche_DataBASE
    ''' later uses to write changes back. The builder works out its INSERT, UPDATE and DELETE
    ''' commands from this single-table SELECT.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Dim Connessione_SQL As OleDbConnection = Nothing
        Try
            Connessione_SQL = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            Connessione_SQL.Open()
            ' The dataset and adapter are built in locals and stored in the fields only after Fill
            ' succeeds. If Fill throws, the fields still match the dataset the grid is bound to.
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDbDataAdapter(QRY_STRING, Connessione_SQL)
            Dim newBuilder As New OleDbCommandBuilder(newAdapter)
            ' The connection is already open, so Fill leaves it open and it is closed explicitly
            ' below. Update opens the adapter's closed connection again when it needs it.
            newAdapter.Fill(newDataset, "TABELLA_PERCORSI")
            BGA_dataset = newDataset : BGA_dataadapter = newAdapter : BGA_builder = newBuilder
            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "TABELLA_PERCORSI"
            C1TrueDBGrid1.DataSource = BindingSource1
            ' True keeps the grid's current columns, including the layout loaded from XML, instead
            ' of rebuilding them from the new table.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_PERCORSI", True)
            Connessione_SQL.Close()
        Catch ex As Exception
            If Connessione_SQL IsNot Nothing Then Connessione_SQL.Close()
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>Lists the cables routed in a tray in the right grid (read only).</summary>
    Public Sub Load_DataBASE_CAVI(ByVal QRY_STRING As String)
        ' Runs on every row change: each call builds a new dataset and adapter with no command
        ' builder, so nothing shown here is written back.
        Dim Connessione_SQL As OleDbConnection = Nothing
        Try
            C1TrueDBGrid2.AllowAddNew = False
            Connessione_SQL = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            Connessione_SQL.Open()
            BGA_dataset_db2 = New DataSet
            Dim Adattatore_SQL As New OleDbDataAdapter(QRY_STRING, Connessione_SQL)
            Adattatore_SQL.Fill(BGA_dataset_db2, "TABELLA_RIEMPIMENTI")
            BindingSource2.DataSource = BGA_dataset_db2
            BindingSource2.DataMember = "TABELLA_RIEMPIMENTI"
            C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.SetDataBinding(BindingSource2, "TABELLA_RIEMPIMENTI", True)
            Connessione_SQL.Close()
            ' Locking CAVO keeps the cable name from being edited, on top of AllowAddNew being
            ' off.
            C1TrueDBGrid2.Splits(0).DisplayColumns("CAVO").Locked = True
        Catch ex As Exception
            If Connessione_SQL IsNot Nothing Then Connessione_SQL.Close()
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before saving, and only when the tray dataset holds added, modified or deleted rows.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            Application.DoEvents()
            ' Commits the edit still open in the grid's current row; without this, a cell just
            ' typed would not be returned by GetChanges.
            BindingSource1.EndEdit()
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' With AcceptChangesDuringUpdate, the rows that were written become Unchanged,
                    ' so GetChanges returns Nothing afterwards and the question is not asked a
                    ' second time.
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "TABELLA_PERCORSI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
                    ' Save is turned off only when the user answers Yes; on No the changes stay in
                    ' the dataset.
                    ToolStripButton1.Enabled = False
                End If
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>Current tray in the status bar, USER_CABLETRAY and the fill gauge (0..100 %).</summary>
    Public Sub Aggiorna_Dati_Griglia()
        ' Every value is read from the grid's current row. Row and Col start at 0, so 1 is added
        ' for display.
        Try
            RibbonButton1.Text = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
            My.Settings.USER_CABLETRAY = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
            RibbonLabel1.Text = "Row " & (C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & (C1TrueDBGrid1.Col + 1)
            ' Val reads the leading number with a dot as the decimal separator: "45.5" gives 45.5,
            ' and an empty cell gives 0.
            Dim Riempimento As Double = Val(C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString)
            ' Clamped to the gauge range: a fill of 130 shows 100, and -5 shows 0.
            C1LinearGauge1.Value = Math.Max(0, Math.Min(100, Riempimento))
            Label5.Text = "Cabletray filling" & vbCrLf & C1LinearGauge1.Value.ToString & "%"
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>Row of the tray with that PERCORSO (any case), or -1.</summary>
    Public Function Ricerca_PERCORSO(ByVal PERCORSO As String) As Integer
        ' Walks the rows the grid displays and returns the first match, ignoring case: "ct010"
        ' finds CT010. Any error also gives -1, with no message.
        Try
            For Riga As Integer = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1
                If C1TrueDBGrid1.Item(Riga, "PERCORSO").ToString.ToUpper = PERCORSO.ToUpper Then Return Riga
            Next
            Return -1
        Catch ex As Exception
            Cursor = Cursors.Default
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Any cell edit in the left grid counts as a change to save.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        ToolStripButton1.Enabled = True
    End Sub

    Private Sub C1TrueDBGrid1_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles C1TrueDBGrid1.RowColChange
        Try
            ' With no rows, the column values below would have no current row to read.
            If C1TrueDBGrid1.Splits(0).Rows.Count = 0 Then Exit Sub
            Aggiorna_Dati_Griglia()
            Load_DataBASE_CAVI("Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO ")
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>
    ''' A new tray after the current one: same code, dimension, type, level and length, the next number
    ''' (String_Increment: "CT009" gives "CT010"; a name ending in a letter takes the next letter,
    ''' String_Increment_CHAR), the revision of its type and no fill. It is written by Save.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        Try
            ' Commits any open edit, so that the fields copied next are the ones shown.
            BindingSource1.EndEdit()
            Dim Tabella As DataTable = BGA_dataset.Tables("TABELLA_PERCORSI")
            Dim Nuovo As DataRow = Tabella.NewRow()
            ' Used when there is no current row: the name search then starts from CT000 and gives
            ' CT001 if that name is free.
            Dim Percorso As String = "CT000"
            If BindingSource1.Current IsNot Nothing Then
                Dim Corrente As DataRow = CType(BindingSource1.Current, DataRowView).Row
                For Each Campo As String In {"CODICE_PERCORSO", "LUNGHEZZA_PERCORSO", "LIVELLO_PERCORSO", "DIMENSIONE_PERCORSO", "TIPO_PERCORSO"}
                    Nuovo(Campo) = Corrente(Campo)
                Next
                Percorso = Corrente("PERCORSO").ToString
            End If
            ' The next name not yet in the table (back at the current one, the letters have all been taken).
            Dim Prossimo As String = Percorso
            ' Steps the name forward until it is not in the table (ignoring case): with CT001
            ' current and CT002 taken, it tries CT002 and then stops at CT003.
            Do
                Dim Precedente As String = Prossimo
                Prossimo = String_Increment(Precedente)
                If Prossimo = Precedente AndAlso Precedente <> "" Then Prossimo = Precedente.Substring(0, Precedente.Length - 1) & String_Increment_CHAR(Precedente.Substring(Precedente.Length - 1))
            Loop While Prossimo <> Percorso AndAlso Tabella.Select().Any(Function(r) String.Equals(r("PERCORSO").ToString, Prossimo, StringComparison.OrdinalIgnoreCase))
            Nuovo("PERCORSO") = Prossimo
            ' Type T takes REV_tt; any other type, including an empty one, takes REV_tp.
            Nuovo("REVISIONE_PERCORSO") = If(Nuovo("TIPO_PERCORSO").ToString.ToUpper = "T", My.Settings.REV_tt, My.Settings.REV_tp)
            Nuovo("RIEMPIMENTO_PERCORSO") = 0
            ' The row is only added to the dataset, in the Added state; it reaches the database
            ' when Verifica_Modifiche_DataBASE runs Update.
            Tabella.Rows.Add(Nuovo)
            ' Find returns the index of the first row with that name, so the grid moves to the new
            ' tray.
            BindingSource1.Position = BindingSource1.Find("PERCORSO", Prossimo)
            ToolStripButton1.Enabled = True
            Aggiorna_Dati_Griglia()
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)
        End Try
    End Sub

    ''' <summary>
    ''' Removing the row is not done here; this handler only turns on Save, and the deleted row
    ''' waits in the dataset until Update.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        ToolStripButton1.Enabled = True
    End Sub

End Class
