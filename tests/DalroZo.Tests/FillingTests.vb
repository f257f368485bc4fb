''' <summary>Cable trays and conduits (PRJ_Tabella_PERCORSIevo), the routing of the cables through them
''' (PRJ_Tabella_RIEMPIMENTIevo) and the tray list beside it (PRJ_Tabella_RIEMPIMENTIevo_PERCORSI).</summary>
Public Class FillingTests
    Implements IDisposable

    ''' <summary>
    ''' These are the shared default settings. Tests set REV_tt and REV_tc on them before acting,
    ''' and the forms read those revisions when they save rows.
    ''' </summary>
    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    ''' <summary>
    ''' Some tests set Answer to Yes to confirm deletions or level changes; it is reset here so
    ''' later tests start from OK.
    ''' </summary>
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
            ' Puts revision A in each of the three revision tables. ApriProgetto at the end runs
            ' after these inserts, so it reads them.
            p.Sql("INSERT INTO CARTIGLIO_TABELLA_" & t & " (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        Next
        ' LUNGHEZZA_TOTALE starts at 0, so any total asserted later comes from the program's own
        ' recalculation. For W1 that is ends 2 + 3 plus its trays.
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, DIAMETRO_CAVO, LIVELLO_CAVO, LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE) VALUES " &
              "('A', 'W1', 'FG7', 10, '1', 2, 3, 0), ('A', 'W2', 'FG7', 15, '1', 1, 1, 0)")
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO) VALUES " &
              "('A', 'T001', 'CT100', 10, '1-2', 100, 'P'), ('A', 'T002', 'CT200', 5, '3', 200, 'P'), ('A', 'T003', 'CT100', 4, '1', 100, 'P'), ('A', 'C001', 'TB40', 2, '1', 40, 'T')")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'W1', 'T001'), ('A', 'W1', 'C001'), ('A', 'W2', 'T001')")
        ' The project is reopened after all the inserts, so the main window holds the revisions
        ' and data written above.
        p.Main.ApriProgetto(p.Dan)
        Return p
    End Function

    ''' <summary>The cabletray table, opened by the Cabletray item (RibbonButton4).</summary>
    Private Shared Function OpenTrays(p As Project) As DalroZo.PRJ_Tabella_PERCORSIevo
        Click(p.Main.RibbonButton4)
        Return DalroZo.My.MyProject.Forms.PRJ_Tabella_PERCORSIevo
    End Function

    Private Shared Function Values(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, column As String) As List(Of String)
        ' Reads the given column across split 0's rows as text and drops empty values, so the list
        ' holds only cells that carry a value.
        Return Enumerable.Range(0, grid.Splits(0).Rows.Count).Select(Function(r) grid(r, column).ToString).Where(Function(v) v <> "").ToList()
    End Function

    ''' <summary>Types a value in a cell as the user does (the grid's editor), then leaves the cell.</summary>
    Private Shared Sub Type(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, row As Integer, column As String, text As String)
        ' Edits through the DataGridView inside the C1 grid. BeginEdit(True) selects the cell's
        ' text so the new text replaces it, EndEdit commits it, and DoEvents lets the form's
        ' change handlers run before the test goes on.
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
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'W2', 'C001')")
        Dim f = OpenTrays(p)
        Assert.Empty(Messages)
        ' The tray grid is sorted by PERCORSO, so C001 comes first and becomes the current row.
        Assert.Equal({"C001", "T001", "T002", "T003"}, Values(f.C1TrueDBGrid1, "PERCORSO"))
        ' Tray: (10 + 15) / 100; conduit: ((10/2)² + (15/2)²) · 3.14 · 1.2739 / ((40 · 0.75 / 2)² · 3.14).
        Assert.Equal({"C001|46", "T001|25", "T002|0", "T003|0"}, p.Sql("SELECT PERCORSO, RIEMPIMENTO_PERCORSO FROM TABELLA_PERCORSI ORDER BY PERCORSO"))
        ' The ribbon button shows the current tray, which after sorting is C001.
        Assert.Equal("C001", f.RibbonButton1.Text)
        ' The second grid lists the cables routed in the current tray. C001 holds W1 and also W2,
        ' which this test routed there.
        Assert.Equal({"W1", "W2"}, Values(f.C1TrueDBGrid2, "CAVO"))
        Assert.Equal(DockStyle.None, f.Dock)
    End Sub

    <Fact>
    Public Sub Add_with_the_next_tray_number_edit_delete_and_save_trays()
        Dim p = NewProject()
        Dim f = OpenTrays(p)
        Settings.REV_tt = "B"
        f.BindingNavigatorAddNewItem.PerformClick()
        ' The new number follows the current row's prefix. From C001 it gives C002. From C001
        ' again it gives C003, since C002 now exists. From T003 it gives T004, one past the
        ' highest T.
        Assert.Equal("C002", f.RibbonButton1.Text)
        f.C1TrueDBGrid1.Row = f.Ricerca_PERCORSO("C001")
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal("C003", f.RibbonButton1.Text)
        f.C1TrueDBGrid1.Row = f.Ricerca_PERCORSO("T003")
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal("T004", f.RibbonButton1.Text)
        ' T004 is edited and then deleted before any save, so it never reaches the table. T002 is
        ' deleted next and is missing from the saved rows.
        Type(f.C1TrueDBGrid1, f.Ricerca_PERCORSO("T004"), "LUNGHEZZA_PERCORSO", "7")
        f.BindingNavigatorDeleteItem.PerformClick()
        f.C1TrueDBGrid1.Row = f.Ricerca_PERCORSO("T002")
        f.BindingNavigatorDeleteItem.PerformClick()
        f.ToolStripButton1.PerformClick()
        ' The new rows copy code, type and size from the row current when they were added (TB40,
        ' T, 40) and take revision B from REV_tt. The rows already there keep A. DESC sorting puts
        ' B first.
        Assert.Equal({"B|C002|TB40|T|40", "B|C003|TB40|T|40", "A|C001|TB40|T|40", "A|T001|CT100|P|100", "A|T003|CT100|P|100"},
                     p.Sql("SELECT REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO FROM TABELLA_PERCORSI ORDER BY REVISIONE_PERCORSO DESC, PERCORSO"))
        Type(f.C1TrueDBGrid1, f.Ricerca_PERCORSO("T003"), "LUNGHEZZA_PERCORSO", "6")
        ' Editing after a save enables the save button again; the second save then stores length 6
        ' for T003.
        Assert.True(f.ToolStripButton1.Enabled)
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"6"}, p.Sql("SELECT LUNGHEZZA_PERCORSO FROM TABELLA_PERCORSI WHERE PERCORSO = 'T003'"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Delete_filtered_data_removes_every_shown_tray_and_its_routing()
        Dim p = NewProject()
        Dim f = OpenTrays(p)
        ' The filter "T00" leaves T001 to T003 shown and hides C001; the delete below acts only on
        ' the shown rows.
        f.C1TrueDBGrid1.Columns("PERCORSO").FilterText = "T00"
        f.C1TrueDBGrid1.Columns("PERCORSO").FilterApplyText = True
        Application.DoEvents()
        ' Yes confirms the delete prompt.
        Answer = DialogResult.Yes
        f.DeleteAllToolStripMenuItem.PerformClick()
        Assert.Equal({"C001"}, p.Sql("SELECT PERCORSO FROM TABELLA_PERCORSI"))
        ' The routing rows of the deleted trays are removed too, so only W1's routing through C001
        ' is left.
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
        ' Opening the code window shrinks the table to three fifths of its width, for example 1000
        ' to 600, and places the code window against the table's right edge.
        Assert.Equal(CInt(larghezza / 5 * 3), f.Width)
        Assert.Equal(f.Right, codici.Left)
        f.Close()
        Application.DoEvents()
        ' Closing the table also closes the code window beside it.
        Assert.Null(OpenForm(Of DalroZo.PRJ_Tabella_PERCORSIevo_ANAG)())
    End Sub

    ''' <summary>The routing window, opened by the Filling item (RibbonButton53), with the tray list beside it.</summary>
    Private Shared Function OpenFilling(p As Project) As DalroZo.PRJ_Tabella_RIEMPIMENTIevo
        Click(p.Main.RibbonButton53)
        Dim f = OpenForm(Of DalroZo.PRJ_Tabella_RIEMPIMENTIevo)()
        ' ToolStripButton3 opens the tray list beside the routing window; callers then find that
        ' list with OpenForm.
        f.ToolStripButton3.PerformClick()
        Return f
    End Function

    ''' <summary>Moves a grid to a row with the keyboard, as the user does (the forms follow the row on KeyUp).</summary>
    Private Shared Sub GoTo_(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, row As Integer)
        grid.Row = row
        Dim view = grid.Controls.OfType(Of DataGridView)().First()
        ' Setting Row alone does not make the forms follow the new row. OnKeyUp is protected, so
        ' it is invoked through reflection on the inner view with a Down key.
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {New KeyEventArgs(Keys.Down)})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Route_a_cable_through_the_trays_of_its_noise_level()
        Dim p = NewProject()
        Dim f = OpenFilling(p)
        Dim t = OpenForm(Of DalroZo.PRJ_Tabella_RIEMPIMENTIevo_PERCORSI)()
        Assert.Empty(Messages)
        Assert.Equal("W1", f.RibbonButton1.Text)
        ' The routing of the first cable, W1, is shown in ID order: T001, then C001.
        Assert.Equal({"T001", "C001"}, Values(f.C1TrueDBGrid2, "PERCORSO"))

        ' T002 has level 3 and W1 has level 1, so the add is refused with the noise-level message.
        ' T001 is then refused because it is already in the routing. Neither refusal adds a row.
        GoTo_(t.C1TrueDBGrid1, t.Ricerca_PERCORSO("T002"))
        t.C1Button1.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Cabletray not correct for current cable (Verify Noise Level)"))
        GoTo_(t.C1TrueDBGrid1, t.Ricerca_PERCORSO("T001"))
        t.C1Button1.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Cabletray existing in current routing"))

        ' T003 has level 1 and is not yet in the routing, so it is added at the end.
        GoTo_(t.C1TrueDBGrid1, t.Ricerca_PERCORSO("T003"))
        t.C1Button1.PerformClick()
        Assert.Equal({"T001", "C001", "T003"}, Values(f.C1TrueDBGrid2, "PERCORSO"))
        Assert.Equal({"A|T001", "A|C001", "A|T003"}, p.Sql("SELECT REVISIONE_RIEMPIMENTO, PERCORSO FROM TABELLA_RIEMPIMENTI WHERE CAVO = 'W1' ORDER BY ID"))
        ' W1's diameter 10 in T003, which is 100 wide, gives 10 / 100, so the stored fill is 10
        ' and the list shows "10 %".
        Assert.Equal({"10"}, p.Sql("SELECT RIEMPIMENTO_PERCORSO FROM TABELLA_PERCORSI WHERE PERCORSO = 'T003'"))
        Assert.Equal("10 %", t.TextBox5.Text)
        ' 2 + 3 m at the ends and 10 + 2 + 4 m of trays.
        Assert.Equal({"21"}, p.Sql("SELECT LUNGHEZZA_TOTALE FROM TABELLA_CAVI WHERE CAVO = 'W1'"))
        ' Exactly two messages: the two refusals. The accepted add shows none.
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Public Sub Upgrade_and_downgrade_the_level_letter_of_the_routing()
        Dim p = NewProject()
        ' KA1 and KB1 differ only in the letter after K, which is the letter the upgrade and
        ' downgrade change.
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO) VALUES ('A', 'KA1', 1, '1', 100, 'P'), ('A', 'KB1', 1, '1', 100, 'P')")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'W2', 'KA1')")
        Dim f = OpenFilling(p)
        ' Row 1 of the cable grid is W2, since W1 is row 0.
        GoTo_(f.C1TrueDBGrid1, 1)
        Assert.Equal({"T001", "KA1"}, Values(f.C1TrueDBGrid2, "PERCORSO"))
        Answer = DialogResult.Yes
        f.UpgradeLevelListToolStripMenuItem.PerformClick()
        ' Only KA1 is replaced, by KB1. W2's diameter 15 in a 100-wide tray gives KB1 a fill of
        ' 15, and KA1 drops to 0.
        Assert.Equal({"T001", "KB1"}, p.Sql("SELECT PERCORSO FROM TABELLA_RIEMPIMENTI WHERE CAVO = 'W2' ORDER BY ID"))
        Assert.Equal({"KA1|0", "KB1|15"}, p.Sql("SELECT PERCORSO, RIEMPIMENTO_PERCORSO FROM TABELLA_PERCORSI WHERE PERCORSO LIKE 'K%' ORDER BY PERCORSO"))
        ' Answer is still Yes. The downgrade moves the routing and the 15 % fill back from KB1 to
        ' KA1.
        f.DowngradeLevelListToolStripMenuItem.PerformClick()
        Assert.Equal({"T001", "KA1"}, p.Sql("SELECT PERCORSO FROM TABELLA_RIEMPIMENTI WHERE CAVO = 'W2' ORDER BY ID"))
        Assert.Equal({"KA1|15", "KB1|0"}, p.Sql("SELECT PERCORSO, RIEMPIMENTO_PERCORSO FROM TABELLA_PERCORSI WHERE PERCORSO LIKE 'K%' ORDER BY PERCORSO"))
    End Sub

    <Fact>
    Public Sub Export_a_routing_as_a_tray_list_and_import_it_on_another_cable()
        Dim p = NewProject()
        ' The _ of T_01 matches no other tray, such as TA01 listed before it. T_GONE is a tray no longer in the table: the import skips it.
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO) VALUES ('A', 'TA01', 0, '1', 100, 'P'), ('A', 'T_01', 0, '1', 100, 'P')")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'W1', 'T_GONE'), ('A', 'W1', 'T_01')")
        Dim f = OpenFilling(p)
        ' The export fills RibbonComboBox2 with W1's routing in ID order, including T_GONE, which
        ' the tray table lacks.
        f.ASCToolStripMenuItem.PerformClick()
        Assert.Equal({"T001", "C001", "T_GONE", "T_01"}, f.RibbonComboBox2.Items.Cast(Of Object).Select(Function(i) i.ToString))
        ' Selects W2 and imports the list. T001 is already in W2's routing, so it is skipped with
        ' a message, T_GONE is skipped, and C001 and T_01 are appended.
        GoTo_(f.C1TrueDBGrid1, 1)
        f.ImportCabletrayListToolStripMenuItem.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Cabletray 'T001' existing in current routing"))
        Assert.Contains(Messages, Function(m) m.Contains("Import Cabletray successfully completed"))
        Assert.Equal({"T001", "C001", "T_01"}, p.Sql("SELECT PERCORSO FROM TABELLA_RIEMPIMENTI WHERE CAVO = 'W2' ORDER BY ID"))
        ' W2's total is 14: ends 1 + 1, plus T001 10, C001 2 and T_01 0.
        Assert.Equal({"W2|14"}, p.Sql("SELECT CAVO, LUNGHEZZA_TOTALE FROM TABELLA_CAVI WHERE CAVO = 'W2'"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error information"))
    End Sub

    <Fact>
    Public Sub Cable_length_follows_its_end_lengths_and_route_and_is_saved()
        Dim p = NewProject()
        Dim f = OpenFilling(p)
        ' REV_tc set to B gives the saved cable row revision B.
        Settings.REV_tc = "B"
        ' Raising W1's start length from 2 to 4 gives 4 + 3 + 10 (T001) + 2 (C001) = 19.
        Type(f.C1TrueDBGrid1, 0, "LUNGHEZZA_INIZIALE", "4")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"B|4|3|19"}, p.Sql("SELECT REVISIONE_CAVO, LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE FROM TABELLA_CAVI WHERE CAVO = 'W1'"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Tray_list_finds_the_cables_in_a_tray_and_goes_to_one()
        Dim p = NewProject()
        ' The fill is stored directly as 25, so Label6 shows the stored value without any routing
        ' change.
        p.Sql("UPDATE TABELLA_PERCORSI SET RIEMPIMENTO_PERCORSO = 25 WHERE PERCORSO = 'T001'")
        Dim f = OpenFilling(p)
        Dim t = OpenForm(Of DalroZo.PRJ_Tabella_RIEMPIMENTIevo_PERCORSI)()
        GoTo_(t.C1TrueDBGrid1, t.Ricerca_PERCORSO("T001"))
        ' The list box names the cables routed in the selected tray T001: W1 and W2.
        Assert.Equal({"W1", "W2"}, t.ListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString))
        Assert.Equal("Cabletray filling" & vbCrLf & "25%", t.Label6.Text)
        t.ListBox1.SelectedIndex = 1
        ' OnDoubleClick is protected, so it is invoked through reflection. Double-clicking W2
        ' moves the routing window to W2, whose only tray is T001.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t.ListBox1, {EventArgs.Empty})
        Assert.Equal("W2", f.RibbonButton1.Text)
        Assert.Equal({"T001"}, Values(f.C1TrueDBGrid2, "PERCORSO"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Filling_warns_of_routings_without_revision()
        Dim p = NewProject()
        ' This routing row has no REVISIONE_RIEMPIMENTO, which the routing window reports as it
        ' opens.
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (CAVO, PERCORSO) VALUES ('W2', 'T003')")
        OpenFilling(p)
        Assert.Contains(Messages, Function(m) m.Contains("cabletray routed without revision"))
    End Sub

    <Fact>
    Public Sub Column_filter_switches_on_and_off_and_the_tray_list_zooms_from_its_opening_size()
        Dim p = NewProject()
        Dim f = OpenTrays(p)
        ' The same menu item switches the column filter dropdown on, and a second click switches
        ' it off.
        f.ToolStripMenuItem1.PerformClick()
        Assert.True(f.C1TrueDBGrid1.Columns("PERCORSO").FilterDropdown)
        f.ToolStripMenuItem1.PerformClick()
        Assert.False(f.C1TrueDBGrid1.Columns("PERCORSO").FilterDropdown)
        f.Close()

        OpenFilling(p)
        Dim t = OpenForm(Of DalroZo.PRJ_Tabella_RIEMPIMENTIevo_PERCORSI)()
        Dim altezza = t.C1TrueDBGrid1.RowHeight
        t.Zoom150.PerformClick()
        ' Zoom150 scales the row height found at opening by 1.5, and Zoom100 returns to that
        ' opening height rather than to a scaled one.
        Assert.Equal(CInt(altezza * 1.5), t.C1TrueDBGrid1.RowHeight)
        t.Zoom100.PerformClick()
        Assert.Equal(altezza, t.C1TrueDBGrid1.RowHeight)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Insert_a_tray_before_the_current_routing_row()
        Dim p = NewProject()
        Dim f = OpenFilling(p)
        Dim t = OpenForm(Of DalroZo.PRJ_Tabella_RIEMPIMENTIevo_PERCORSI)()
        ' Routing row 1 is C001, so C1Button3 puts T003 before it.
        f.C1TrueDBGrid2.Row = 1
        GoTo_(t.C1TrueDBGrid1, t.Ricerca_PERCORSO("T003"))
        t.C1Button3.PerformClick()
        ' Ordering by ID shows that the insert changes the stored order as well as the grid: T003
        ' now comes before C001.
        Assert.Equal({"A|T001", "A|T003", "A|C001"}, p.Sql("SELECT REVISIONE_RIEMPIMENTO, PERCORSO FROM TABELLA_RIEMPIMENTI WHERE CAVO = 'W1' ORDER BY ID"))
        Assert.Equal({"T001", "T003", "C001"}, Values(f.C1TrueDBGrid2, "PERCORSO"))
        Assert.Empty(Messages)
    End Sub

End Class
