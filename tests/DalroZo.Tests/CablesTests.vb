''' <summary>The cable table (PRJ_Tabella_CAVIevo): cables and their interconnections.</summary>
Public Class CablesTests
    Implements IDisposable

    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.OK
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    ''' <summary>A project with revision A of cables and interconnections, two cables of board Q1 (the first with
    ''' a 3-wire code and two interconnections), and the cable table opened as the Cable item opens it.</summary>
    Private Function Open(p As Project) As DalroZo.PRJ_Tabella_CAVIevo
        p.Sql("INSERT INTO CARTIGLIO_TABELLA_CAVI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        p.Sql("INSERT INTO CARTIGLIO_TABELLA_INTERCONNESSIONI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        p.Sql("INSERT INTO ANAGRAFICA_FILI (CODICE_FILO, FILO) VALUES ('W3', '1'), ('W3', '2'), ('W3', 'PE')")
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, CODICE_FILO, DIAMETRO_CAVO, QUADRO_RIFERIMENTO, DA_QUADRO, DA_MORSETTIERA, A_QUADRO, A_MORSETTIERA, LIVELLO_CAVO, LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE) VALUES " &
              "('A', 'Q1-W1001', 'FG7', 'W3', 10, 'Q1', 'Q1', 'X1', 'M1', 'XM', '1', 2, 3, 5), ('A', 'Q1-W1002', 'FG7', 'W3', 12, 'Q1', 'Q1', 'X1', 'M2', 'XM', '1', 1, 1, 2)")
        p.Sql("INSERT INTO TABELLA_INTERCONNESSIONI (REVISIONE_CONNESSIONE, CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE) VALUES ('A', 'Q1-W1001', '1', '11'), ('A', 'Q1-W1001', '2', '12')")
        p.Main.ApriProgetto(p.Dan)
        Dim f = DalroZo.My.MyProject.Forms.PRJ_Tabella_CAVIevo
        f.MdiParent = p.Main
        f.Dock = DockStyle.Fill
        f.Show()
        WaitFor(Function() f.RibbonButton4.Text <> "Cable", 3000)
        Return f
    End Function

    Private Shared Function Values(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, column As String) As List(Of String)
        Return Enumerable.Range(0, grid.Splits(0).Rows.Count).Select(Function(r) grid(r, column).ToString).Where(Function(v) v <> "").ToList()
    End Function

    ''' <summary>Types a value in a cell as the user does (the grid's editor), then leaves the cell.</summary>
    Private Shared Sub Type(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, row As Integer, column As String, text As String)
        Dim view = grid.Controls.OfType(Of DataGridView)().First()
        view.CurrentCell = view(column, row)
        view.BeginEdit(True)
        view.EditingControl.Text = text
        view.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Presses a key in a grid (at its current cell, or at the given one).</summary>
    Private Shared Sub Press(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, key As Keys, Optional row As Integer = -1, Optional column As String = Nothing)
        Dim view = grid.Controls.OfType(Of DataGridView)().First()
        If column IsNot Nothing Then view.CurrentCell = view(column, row)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Opens_with_the_cables_and_the_interconnections_of_the_current_cable()
        Dim p As New Project()
        Dim f = Open(p)
        Assert.Empty(Messages)
        Assert.Equal({"Q1-W1001", "Q1-W1002"}, Values(f.C1TrueDBGrid1, "CAVO"))
        Assert.Equal({"1", "2"}, Values(f.C1TrueDBGrid2, "PARTENZA_CONNESSIONE"))
        Assert.Equal("Q1-W1001", f.RibbonButton4.Text)
    End Sub

    <Fact>
    Public Sub Add_edit_delete_and_save_a_cable()
        Dim p As New Project()
        Dim f = Open(p)
        f.RibbonComboBox2.SelectedIndex = 1
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal({"A|C.EVO-W2000|2"}, p.Sql("SELECT REVISIONE_CAVO, CAVO, LIVELLO_CAVO FROM TABELLA_CAVI WHERE CODICE_CAVO = 'C.Evo'"))
        Assert.Equal({"C.EVO-W2000"}, Values(f.C1TrueDBGrid1, "CAVO"))

        Settings.REV_tc = "B"
        Type(f.C1TrueDBGrid1, 0, "SEZIONE_CAVO", "3G2.5")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"B|3G2.5"}, p.Sql("SELECT REVISIONE_CAVO, SEZIONE_CAVO FROM TABELLA_CAVI WHERE CAVO = 'C.EVO-W2000'"))

        Answer = DialogResult.Yes
        f.BindingNavigatorDeleteItem.PerformClick()
        Assert.Empty(p.Sql("SELECT ID FROM TABELLA_CAVI WHERE CAVO = 'C.EVO-W2000'"))
        Assert.Equal(2, p.Sql("SELECT ID FROM TABELLA_CAVI").Count)
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub Add_and_edit_interconnections_with_revision_marks_and_the_double_terminal_check()
        Dim p As New Project()
        Dim f = Open(p)
        f.ToolStripButton4.PerformClick()
        Settings.REV_ti = "B"
        Type(f.C1TrueDBGrid2, 1, "ARRIVO_CONNESSIONE", "13")
        Press(f.C1TrueDBGrid2, Keys.Down, 1, "PARTENZA_CONNESSIONE")
        Type(f.C1TrueDBGrid2, 2, "PARTENZA_CONNESSIONE", "PE")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"A|1|11", "B|2|13", "B|PE|"}, p.Sql("SELECT REVISIONE_CONNESSIONE, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI WHERE CAVO = 'Q1-W1001' ORDER BY ID"))

        f.BindingNavigatorMoveNextItem.PerformClick()
        Assert.Equal("Q1-W1002", f.RibbonButton4.Text)
        Press(f.C1TrueDBGrid2, Keys.Down)
        Type(f.C1TrueDBGrid2, 0, "PARTENZA_CONNESSIONE", "1")
        Press(f.C1TrueDBGrid2, Keys.Down)
        Assert.Contains(Messages, Function(m) m.Contains("double interconnection present FROM terminal") AndAlso m.Contains("Q1-W1001"))
    End Sub

End Class
