''' <summary>Cable trays and conduits (PRJ_Tabella_PERCORSIevo), the routing of the cables through them
''' (PRJ_Tabella_RIEMPIMENTIevo) and the tray list beside it (PRJ_Tabella_RIEMPIMENTIevo_PERCORSI).</summary>
Public Class FillingTests
    Implements IDisposable

    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.OK
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    ''' <summary>A project with revision A of cables, trays and conduits; cables W1 (diameter 10, noise level 1)
    ''' and W2 (15, level 1); trays T001 (P, 100 wide, 10 m, levels 1-2), T002 (P, 200, 5 m, level 3), T003 (P, 100,
    ''' 4 m, level 1) and conduit C001 (T, 40, 2 m, level 1); W1 routed in T001 and C001, W2 in T001.</summary>
    Private Shared Function NewProject() As Project
        Dim p As New Project()
        For Each t In {"CAVI", "PASSERELLE", "TUBI"}
            p.Sql("INSERT INTO CARTIGLIO_TABELLA_" & t & " (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        Next
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, DIAMETRO_CAVO, LIVELLO_CAVO, LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE) VALUES " &
              "('A', 'W1', 'FG7', 10, '1', 2, 3, 0), ('A', 'W2', 'FG7', 15, '1', 1, 1, 0)")
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO) VALUES " &
              "('A', 'T001', 'CT100', 10, '1-2', 100, 'P'), ('A', 'T002', 'CT200', 5, '3', 200, 'P'), ('A', 'T003', 'CT100', 4, '1', 100, 'P'), ('A', 'C001', 'TB40', 2, '1', 40, 'T')")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'W1', 'T001'), ('A', 'W1', 'C001'), ('A', 'W2', 'T001')")
        p.Main.ApriProgetto(p.Dan)
        Return p
    End Function

    ''' <summary>The cabletray table, opened as the Cabletray item (RibbonButton4) opens it.</summary>
    Private Shared Function OpenTrays(p As Project) As DalroZo.PRJ_Tabella_PERCORSIevo
        Dim f = DalroZo.My.MyProject.Forms.PRJ_Tabella_PERCORSIevo
        f.MdiParent = p.Main
        f.Dock = DockStyle.Fill
        f.Show()
        Application.DoEvents()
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

    <Fact>
    Public Sub Trays_list_with_the_fill_of_the_routed_cables()
        Dim p = NewProject()
        Dim f = OpenTrays(p)
        Assert.Empty(Messages)
        Assert.Equal({"C001", "T001", "T002", "T003"}, Values(f.C1TrueDBGrid1, "PERCORSO"))
        ' Tray: (10 + 15) / 100; conduit: (10\2)² · 3.14 · 1.2739 / ((40 · 0.75 / 2)² · 3.14).
        Assert.Equal({"C001|14.15", "T001|25", "T002|0", "T003|0"}, p.Sql("SELECT PERCORSO, RIEMPIMENTO_PERCORSO FROM TABELLA_PERCORSI ORDER BY PERCORSO"))
        Assert.Equal("C001", f.RibbonButton1.Text)
        Assert.Equal({"W1"}, Values(f.C1TrueDBGrid2, "CAVO"))
        Assert.Equal(DockStyle.None, f.Dock)
    End Sub

    <Fact>
    Public Sub Add_with_the_next_tray_number_edit_delete_and_save_trays()
        Dim p = NewProject()
        Dim f = OpenTrays(p)
        Settings.REV_tt = "B"
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal("C002", f.RibbonButton1.Text)
        f.C1TrueDBGrid1.Row = f.Ricerca_PERCORSO("T003")
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal("T004", f.RibbonButton1.Text)
        Type(f.C1TrueDBGrid1, f.Ricerca_PERCORSO("T004"), "LUNGHEZZA_PERCORSO", "7")
        f.BindingNavigatorDeleteItem.PerformClick()
        f.C1TrueDBGrid1.Row = f.Ricerca_PERCORSO("T002")
        f.BindingNavigatorDeleteItem.PerformClick()
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"B|C002|TB40|T|40", "A|C001|TB40|T|40", "A|T001|CT100|P|100", "A|T003|CT100|P|100"},
                     p.Sql("SELECT REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO FROM TABELLA_PERCORSI ORDER BY REVISIONE_PERCORSO DESC, PERCORSO"))
        Type(f.C1TrueDBGrid1, f.Ricerca_PERCORSO("T003"), "LUNGHEZZA_PERCORSO", "6")
        Assert.True(f.ToolStripButton1.Enabled)
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"6"}, p.Sql("SELECT LUNGHEZZA_PERCORSO FROM TABELLA_PERCORSI WHERE PERCORSO = 'T003'"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Delete_filtered_data_removes_every_shown_tray_and_its_routing()
        Dim p = NewProject()
        Dim f = OpenTrays(p)
        f.C1TrueDBGrid1.Columns("PERCORSO").FilterText = "T00"
        f.C1TrueDBGrid1.Columns("PERCORSO").FilterApplyText = True
        Application.DoEvents()
        Answer = DialogResult.Yes
        f.DeleteAllToolStripMenuItem.PerformClick()
        Assert.Equal({"C001"}, p.Sql("SELECT PERCORSO FROM TABELLA_PERCORSI"))
        Assert.Equal({"C001"}, p.Sql("SELECT PERCORSO FROM TABELLA_RIEMPIMENTI"))
    End Sub

    <Fact>
    Public Sub Cabletray_code_window_opens_beside_the_table_and_closes_with_it()
        Dim p = NewProject()
        p.Sql("INSERT INTO ANAGRAFICA_PERCORSI (CODICE_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO) VALUES ('CT100', 100, 'P'), ('TB40', 40, 'T')")
        Dim f = OpenTrays(p)
        Dim larghezza = f.Width
        f.ToolStripButton3.PerformClick()
        Dim codici = OpenForm(Of DalroZo.PRJ_Tabella_PERCORSIevo_ANAG)()
        Assert.Equal({"CT100", "TB40"}, Values(codici.C1TrueDBGrid1, "CODICE_PERCORSO"))
        Assert.Equal(CInt(larghezza / 5 * 3), f.Width)
        Assert.Equal(f.Right, codici.Left)
        f.Close()
        Application.DoEvents()
        Assert.Null(OpenForm(Of DalroZo.PRJ_Tabella_PERCORSIevo_ANAG)())
    End Sub

End Class
