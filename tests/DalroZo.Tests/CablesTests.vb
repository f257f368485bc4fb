''' <summary>The cable table (PRJ_Tabella_CAVIevo): cables and their interconnections.</summary>
Public Class CablesTests
    Implements IDisposable

    ''' <summary>
    ''' The application's default settings object, shared by every test in the process; a value a
    ''' test sets stays set unless the test or Dispose clears it.
    ''' </summary>
    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    ''' <summary>
    ''' xUnit makes one instance per test and disposes it afterwards, so this restores the default
    ''' answer, closes every window and clears the open project before the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.OK
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    ''' <summary>A project with revision A of cables and interconnections, two cables from board Q1 terminal strip X1 (both
    ''' with a 3-wire code, the first with two interconnections), routed in trays T1 and T2, and the cable table opened by the Cable item.</summary>
    Private Function Open(p As Project) As DalroZo.PRJ_Tabella_CAVIevo
        p.Sql("INSERT INTO CARTIGLIO_TABELLA_CAVI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        p.Sql("INSERT INTO CARTIGLIO_TABELLA_INTERCONNESSIONI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        p.Sql("INSERT INTO ANAGRAFICA_FILI (CODICE_FILO, FILO) VALUES ('W3', '1'), ('W3', '2'), ('W3', 'PE')")
        ' Lengths and trays suit the length test: Q1-W1001 has initial 2 and final 3 and runs in
        ' T1 (10) and T2 (5); Q1-W1002 has 1 and 1 and runs in T1 only. Reference boards Q1 and Q2
        ' separate them for the chapter filters.
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, SEZIONE_CAVO, CODICE_FILO, DIAMETRO_CAVO, QUADRO_RIFERIMENTO, DA_QUADRO, DA_MORSETTIERA, A_QUADRO, A_MORSETTIERA, LIVELLO_CAVO, LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE) VALUES " &
              "('A', 'Q1-W1001', 'FG7', '3G1.5', 'W3', 10, 'Q1', 'Q1', 'X1', 'M2', 'XM', '1', 2, 3, 5), ('A', 'Q1-W1002', 'N07', '1x6', 'W3', 20, 'Q2', 'Q1', 'X1', 'M1', 'XM', '1', 1, 1, 2)")
        p.Sql("INSERT INTO TABELLA_INTERCONNESSIONI (REVISIONE_CONNESSIONE, CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE) VALUES ('A', 'Q1-W1001', '1', '11'), ('A', 'Q1-W1001', '2', '12')")
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO) VALUES ('A', 'T1', 10, '1', 100, 'P'), ('A', 'T2', 5, '1', 200, 'P')")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'Q1-W1001', 'T1'), ('A', 'Q1-W1001', 'T2'), ('A', 'Q1-W1002', 'T1')")
        p.Main.ApriProgetto(p.Dan)
        ' RibbonButton3 opens the cable table; its RibbonButton4 reads "Cable" until the form
        ' shows the current cable's name, so the wait (up to 3000) ends once loading is done.
        Click(p.Main.RibbonButton3)
        Dim f = DalroZo.My.MyProject.Forms.PRJ_Tabella_CAVIevo
        WaitFor(Function() f.RibbonButton4.Text <> "Cable", 3000)
        Return f
    End Function

    Private Shared Function Values(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, column As String) As List(Of String)
        ' Reads the column in every row of the first split and drops blank cells, such as those of
        ' an empty add-new row, so only real rows are compared.
        Return Enumerable.Range(0, grid.Splits(0).Rows.Count).Select(Function(r) grid(r, column).ToString).Where(Function(v) v <> "").ToList()
    End Function

    ''' <summary>Types a value in a cell as the user does (the grid's editor), then leaves the cell.</summary>
    Private Shared Sub Type(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, row As Integer, column As String, text As String)
        ' The edit goes through the DataGridView inside the grid: BeginEdit puts the text in its
        ' editing control as typing would, EndEdit commits it, and DoEvents lets the grid's queued
        ' handlers run before the test checks anything.
        Dim view = grid.Controls.OfType(Of DataGridView)().First()
        view.CurrentCell = view(column, row)
        view.BeginEdit(True)
        view.EditingControl.Text = text
        view.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Presses a key in a grid (at its current cell, or at the given one); with up, lets it go.</summary>
    Private Shared Sub Press(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, key As Keys, Optional row As Integer = -1, Optional column As String = Nothing, Optional up As Boolean = False)
        Dim view = grid.Controls.OfType(Of DataGridView)().First()
        If column IsNot Nothing Then view.CurrentCell = view(column, row)
        ' OnKeyDown and OnKeyUp are protected members of Control, so they are called by
        ' reflection; this runs the view's key handlers as a real key press would, with no focused
        ' window needed.
        GetType(Control).GetMethod(If(up, "OnKeyUp", "OnKeyDown"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    ''' <summary>Types the text into the next InputBox and presses OK (Mono shows it as a plain form with one text box).</summary>
    Private Shared Sub AnswerInput(text As String)
        ' The answer must be queued before the action that shows the InputBox, as each test here
        ' does.
        InputBoxes.Rispondi(text)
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
        ' Level choice 1 gives level 2: the new cable is numbered from 2000 as C.EVO-W2000.
        f.RibbonComboBox2.SelectedIndex = 1
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal({"A|C.EVO-W2000|2"}, p.Sql("SELECT REVISIONE_CAVO, CAVO, LIVELLO_CAVO FROM TABELLA_CAVI WHERE CODICE_CAVO = 'C.Evo'"))
        Assert.Equal({"C.EVO-W2000"}, Values(f.C1TrueDBGrid1, "CAVO"))

        ' Set before the edit, revision B is what the saved row carries.
        Settings.REV_tc = "B"
        Type(f.C1TrueDBGrid1, 0, "SEZIONE_CAVO", "3G2.5")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"B|3G2.5"}, p.Sql("SELECT REVISIONE_CAVO, SEZIONE_CAVO FROM TABELLA_CAVI WHERE CAVO = 'C.EVO-W2000'"))

        ' A cable typed on the add-new row, saved, then edited and saved again.
        Press(f.C1TrueDBGrid1, Keys.Down)
        Type(f.C1TrueDBGrid1, 1, "CAVO", "C.EVO-W2001")
        f.ToolStripButton1.PerformClick()
        Type(f.C1TrueDBGrid1, 1, "SEZIONE_CAVO", "1x6")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"B|1x6"}, p.Sql("SELECT REVISIONE_CAVO, SEZIONE_CAVO FROM TABELLA_CAVI WHERE CAVO = 'C.EVO-W2001'"))

        Answer = DialogResult.Yes
        ' With Yes answered the current cable is deleted; three remain: the two from Open and
        ' C.EVO-W2000.
        f.BindingNavigatorDeleteItem.PerformClick()
        Assert.Empty(p.Sql("SELECT ID FROM TABELLA_CAVI WHERE CAVO = 'C.EVO-W2001'"))
        Assert.Equal(3, p.Sql("SELECT ID FROM TABELLA_CAVI").Count)
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))

        ' Each level numbers its own cables: level 1 after a level-2 cable, then level 0 twice.
        f.RibbonComboBox2.SelectedIndex = 0
        f.BindingNavigatorAddNewItem.PerformClick()
        f.RibbonComboBox2.SelectedIndex = 9
        f.BindingNavigatorAddNewItem.PerformClick()
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal({"C.EVO-W0000", "C.EVO-W0001", "C.EVO-W1000", "C.EVO-W2000"}, p.Sql("SELECT CAVO FROM TABELLA_CAVI WHERE CODICE_CAVO = 'C.Evo' ORDER BY CAVO"))
    End Sub

    <Fact>
    Public Sub Add_and_edit_interconnections_with_revision_marks_and_the_double_terminal_check()
        Dim p As New Project()
        Dim f = Open(p)
        f.ToolStripButton4.PerformClick()
        ' Rows edited from here on get revision B: the edited second row and the new PE row become
        ' B, the untouched first row stays A.
        Settings.REV_ti = "B"
        Type(f.C1TrueDBGrid2, 1, "ARRIVO_CONNESSIONE", "13")
        Press(f.C1TrueDBGrid2, Keys.Down, 1, "PARTENZA_CONNESSIONE")
        Type(f.C1TrueDBGrid2, 2, "PARTENZA_CONNESSIONE", "PE")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"A|1|11", "B|2|13", "B|PE|"}, p.Sql("SELECT REVISIONE_CONNESSIONE, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI WHERE CAVO = 'Q1-W1001' ORDER BY ID"))
        ' The row just saved is edited again; the add-new row, left blank, is not saved.
        Messages.Clear()
        Type(f.C1TrueDBGrid2, 2, "ARRIVO_CONNESSIONE", "14")
        Press(f.C1TrueDBGrid2, Keys.Down, 2, "PARTENZA_CONNESSIONE")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"A|1|11", "B|2|13", "B|PE|14"}, p.Sql("SELECT REVISIONE_CONNESSIONE, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI ORDER BY ID"))
        Assert.Empty(Messages)

        f.BindingNavigatorMoveNextItem.PerformClick()
        Assert.Equal("Q1-W1002", f.RibbonButton4.Text)
        ' Q1-W1002 starts from the same board Q1 and strip X1, so terminal 1, already used by
        ' Q1-W1001, raises the double-terminal message naming that cable.
        Press(f.C1TrueDBGrid2, Keys.Down)
        Type(f.C1TrueDBGrid2, 0, "PARTENZA_CONNESSIONE", "1")
        Press(f.C1TrueDBGrid2, Keys.Down)
        Assert.Contains(Messages, Function(m) m.Contains("double interconnection present FROM terminal") AndAlso m.Contains("Q1-W1001"))
        ' Down after the row just typed shows the add-new row below it: both rows are kept.
        Type(f.C1TrueDBGrid2, 1, "PARTENZA_CONNESSIONE", "22")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"1", "22"}, p.Sql("SELECT PARTENZA_CONNESSIONE FROM TABELLA_INTERCONNESSIONI WHERE CAVO = 'Q1-W1002' ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub Exp_Int_and_Imp_Int_copy_the_interconnections_onto_a_cable_without_any()
        Dim p As New Project()
        Dim f = Open(p)
        f.ToolStripButton4.PerformClick()
        ' RibbonButton18 runs on the first cable, then RibbonButton19 on Q1-W1002, which has no
        ' interconnections; the rows 1|11 and 2|12 arrive on it and the import flag is off again
        ' afterwards.
        Click(f.RibbonButton18)
        f.BindingNavigatorMoveNextItem.PerformClick()
        Click(f.RibbonButton19)
        Assert.Equal({"1|11", "2|12"}, p.Sql("SELECT PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI WHERE CAVO = 'Q1-W1002' AND PARTENZA_CONNESSIONE <> '' ORDER BY ID"))
        Assert.False(Settings.Funzione_Importazione_Connessioni_ATTIVA)
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub F3_F4_search_sort_chapter_filters_and_View_All()
        Dim p As New Project()
        p.Sql("INSERT INTO CAPITOLI_TABELLA_CAVI (CAPITOLO, QUADRO) VALUES (1, 'Q1')")
        Dim f = Open(p)
        ' Column 2 is the one F3 searches; "*1002" leaves only Q1-W1002, which has no
        ' interconnections, so the lower grid is empty.
        f.C1TrueDBGrid1.Col = 2
        AnswerInput("*1002")
        Press(f.C1TrueDBGrid1, Keys.F3)
        Assert.Equal({"Q1-W1002"}, Values(f.C1TrueDBGrid1, "CAVO"))
        Assert.Equal("Q1-W1002", f.RibbonButton4.Text)
        Assert.Empty(Values(f.C1TrueDBGrid2, "PARTENZA_CONNESSIONE"))

        AnswerInput("M2")
        ' F4 with M2 leaves only Q1-W1001, the one cable whose A_QUADRO is M2; Q1-W1002 goes to
        ' M1.
        Press(f.C1TrueDBGrid1, Keys.F4)
        Assert.Equal({"Q1-W1001"}, Values(f.C1TrueDBGrid1, "CAVO"))

        f.RibbonComboBox1.SelectedIndex = 2
        ' With sort choice 2, View All brings both cables back, Q1-W1002 first.
        f.ViewAllToolStripMenuItem.PerformClick()
        Assert.Equal({"Q1-W1002", "Q1-W1001"}, Values(f.C1TrueDBGrid1, "CAVO"))

        ' Chapter 1 covers board Q1: Q1-W1001 has reference board Q1 and Q1-W1002 has Q2, so each
        ' filter keeps one cable.
        f.CableWithChapterToolStripMenuItem.PerformClick()
        Assert.Equal({"Q1-W1001"}, Values(f.C1TrueDBGrid1, "CAVO"))
        f.CableWithoutChapterToolStripMenuItem.PerformClick()
        Assert.Equal({"Q1-W1002"}, Values(f.C1TrueDBGrid1, "CAVO"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Zoom_levels_scale_the_cable_grid_from_its_opening_size()
        Dim p As New Project()
        Dim f = Open(p)
        ' Zoom is scaled from this opening height, not from the current one: 150% gives CInt(h ×
        ' 1.5), and 50% then 100% returns exactly to h.
        Dim altezza = f.C1TrueDBGrid1.RowHeight
        f.Zoom150.PerformClick()
        Assert.Equal(CInt(altezza * 1.5), f.C1TrueDBGrid1.RowHeight)
        f.Zoom50.PerformClick()
        f.Zoom100.PerformClick()
        Assert.Equal(altezza, f.C1TrueDBGrid1.RowHeight)
        Assert.True(f.Zoom100.Checked And Not f.Zoom50.Checked)
    End Sub

    <Fact>
    Public Sub Reset_all_check_wires_interconnected_and_Delete_filtered_data()
        Dim p As New Project()
        ' A third cable, on board Q3 and checked, lies outside the Q1 filter used below; after the
        ' reset every CHECK_CAVO is False.
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, QUADRO_RIFERIMENTO, CHECK_CAVO) VALUES ('A', 'Q3-W1001', 'FG7', 'Q3', 1)")
        Dim f = Open(p)
        Answer = DialogResult.Yes
        f.ResetAllCheckToolStripMenuItem.PerformClick()
        Assert.Equal({"False"}, p.Sql("SELECT DISTINCT CHECK_CAVO FROM TABELLA_CAVI"))

        f.WiresInterconnectedToolStripMenuItem.PerformClick()
        ' The two interconnections of Q1-W1001 are the only wires in the project.
        Assert.Contains(Messages, Function(m) m.Contains("Total wires interconnected FROM BOARD: 2"))

        f.C1TrueDBGrid1.Col = 2
        ' The F3 filter Q1* keeps the two Q1 cables; No deletes nothing, Yes deletes those two
        ' with their interconnections and tray routings, and Q3-W1001 stays.
        AnswerInput("Q1*")
        Press(f.C1TrueDBGrid1, Keys.F3)
        Answer = DialogResult.No
        f.DeleteFilteredDataToolStripMenuItem.PerformClick()
        Assert.DoesNotContain(Messages, Function(m) m.Contains("All data deleted"))
        Assert.Equal(3, p.Sql("SELECT CAVO FROM TABELLA_CAVI").Count)
        Answer = DialogResult.Yes
        f.DeleteFilteredDataToolStripMenuItem.PerformClick()
        Assert.Equal({"Q3-W1001"}, p.Sql("SELECT CAVO FROM TABELLA_CAVI"))
        Assert.Empty(p.Sql("SELECT CAVO FROM TABELLA_INTERCONNESSIONI UNION SELECT CAVO FROM TABELLA_RIEMPIMENTI"))
    End Sub

    <Fact>
    Public Sub Insert_search_and_delete_a_dynamic_bridge()
        Dim p As New Project()
        Dim f = Open(p)
        ' Row 0 and column 3 pick the first interconnection; the bridge marks its start terminal 1
        ' as 1# and writes a memo with the cable's from board and strip, Q1 (X1).
        f.C1TrueDBGrid2.Row = 0
        f.C1TrueDBGrid2.Col = 3
        f.InsertNewBridgeToolStripMenuItem.PerformClick()
        Assert.Equal({"1#| Bridge connection on Terminal: Q1 (X1)"}, p.Sql("SELECT PARTENZA_CONNESSIONE, MEMO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI WHERE ID = 1"))

        f.BindingNavigatorMoveNextItem.PerformClick()
        ' From the second cable, the search goes back to the cable that holds the bridge.
        f.SearchDynamicBridgeToolStripMenuItem.PerformClick()
        Assert.Equal({"Q1-W1001"}, Values(f.C1TrueDBGrid1, "CAVO"))

        Answer = DialogResult.Yes
        f.C1TrueDBGrid2.Row = 0
        f.C1TrueDBGrid2.Col = 3
        ' Deleting the bridge restores terminal 1 and clears the memo.
        f.DeleteExeistingBridgeToolStripMenuItem.PerformClick()
        Assert.Equal({"1|"}, p.Sql("SELECT PARTENZA_CONNESSIONE, MEMO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI WHERE ID = 1"))
    End Sub

    <Fact>
    Public Sub Paste_the_copied_cable_code_on_the_next_cable_and_recalculate_its_trays()
        Dim p As New Project()
        Dim f = Open(p)
        Settings.REV_tc = "B"
        ' RibbonButton13 copies Q1-W1001's code, section and diameter, and RibbonButton21 pastes
        ' them on Q1-W1002 with revision B.
        Click(f.RibbonButton13)
        f.BindingNavigatorMoveNextItem.PerformClick()
        Click(f.RibbonButton21)
        Assert.Equal({"B|FG7|3G1.5|10"}, p.Sql("SELECT REVISIONE_CAVO, CODICE_CAVO, SEZIONE_CAVO, DIAMETRO_CAVO FROM TABELLA_CAVI WHERE CAVO = 'Q1-W1002'"))
        ' T1 holds both cables, now 10 each, and reads 20, the sum of their diameters; T2 is not
        ' on Q1-W1002's route and stays NULL.
        Assert.Equal({"T1|20"}, p.Sql("SELECT PERCORSO, RIEMPIMENTO_PERCORSO FROM TABELLA_PERCORSI WHERE RIEMPIMENTO_PERCORSO IS NOT NULL"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Current_and_all_cable_lengths_from_the_routed_trays()
        Dim p As New Project()
        Dim f = Open(p)
        Settings.REV_tc = "B"
        f.CurrentCableToolStripMenuItem.PerformClick()
        ' Current cable only: Q1-W1001 becomes 2 + 3 + T1 10 + T2 5 = 20 with revision B; Q1-W1002
        ' keeps its stored A|2 until all cables are computed, giving 1 + 1 + 10 = 12.
        Assert.Equal({"Q1-W1001|B|20", "Q1-W1002|A|2"}, p.Sql("SELECT CAVO, REVISIONE_CAVO, LUNGHEZZA_TOTALE FROM TABELLA_CAVI ORDER BY CAVO"))

        Answer = DialogResult.Yes
        f.AllCablesToolStripMenuItem.PerformClick()
        Assert.Equal({"Q1-W1001|B|20", "Q1-W1002|B|12"}, p.Sql("SELECT CAVO, REVISIONE_CAVO, LUNGHEZZA_TOTALE FROM TABELLA_CAVI ORDER BY CAVO"))
    End Sub

    <Fact>
    Public Sub QR_code_of_the_current_cable()
        Dim p As New Project()
        Dim f = Open(p)
        f.BindingNavigatorMoveNextItem.PerformClick()
        ' The QR text starts with the current cable's name, code and section, and the barcode
        ' encodes the same text.
        Click(f.RibbonButton31)
        Dim qr = OpenForm(Of DalroZo.PRJ_QR_Code)()
        Assert.StartsWith("Cable:Q1-W1002  (Cod.:N07 - Sec.:1x6", qr.TextBox1.Text)
        Assert.Equal(qr.TextBox1.Text, qr.C1BarCode1.Text)
    End Sub

    <Fact>
    Public Sub Export_the_table_of_cables_to_Excel_and_PDF()
        Dim p As New Project()
        ' The user name is set before opening and cleared after exporting; both files land in the
        ' project folder, named after the project.
        Settings.User_NAME = "USR01"
        Dim f = Open(p)
        f.ToolStripMenuItem3.PerformClick()
        f.ToolStripMenuItem2.PerformClick()
        Settings.User_NAME = ""
        Assert.True(File.Exists(Path.Combine(p.Folder, p.Name & " (Project - Table of Cable).xls")))
        Assert.True(File.Exists(Path.Combine(p.Folder, p.Name & " (Project - Table of Cable).pdf")))
        Assert.Contains(Messages, Function(m) m.Contains("Export to EXCEL"))
    End Sub

    <Fact>
    Public Sub Chapter_editor_of_the_table_of_cable()
        Dim p As New Project()
        ' The chapter editor opens from the main form without the cable table; each chapter is
        ' added and typed on the grid's current row, board before number.
        Click(p.Main.RibbonButton35)
        Dim c = OpenForm(Of DalroZo.PRJ_Capitoli_CAVI)()
        For Each capitolo In {"1|Q1", "2|Q2"}
            c.BindingNavigatorAddNewItem.PerformClick()
            Type(c.C1TrueDBGrid1, c.C1TrueDBGrid1.Row, "QUADRO", capitolo.Split("|"c)(1))
            Type(c.C1TrueDBGrid1, c.C1TrueDBGrid1.Row, "CAPITOLO", capitolo.Split("|"c)(0))
        Next
        c.ToolStripButton1.PerformClick()
        Assert.Equal({"1|Q1", "2|Q2"}, p.Sql("SELECT CAPITOLO, QUADRO FROM CAPITOLI_TABELLA_CAVI ORDER BY CAPITOLO"))
        Assert.Equal({"Q1", "Q2"}, Values(c.C1TrueDBGrid1, "QUADRO"))
        ' A chapter added and saved in this window is edited and saved again.
        Type(c.C1TrueDBGrid1, 0, "QUADRO", "Q1b")
        c.ToolStripButton1.PerformClick()
        Assert.Equal({"1|Q1b", "2|Q2"}, p.Sql("SELECT CAPITOLO, QUADRO FROM CAPITOLI_TABELLA_CAVI ORDER BY CAPITOLO"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Network_reference_board_is_refused_while_another_session_is_on_it()
        Dim p As New Project()
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, QUADRO_RIFERIMENTO) VALUES ('Q1-W1001', 'Q1'), ('Q2-W1001', 'Q2')")
        ' OTHER holds Q2 in an active session; ME's code, date and time match the settings set
        ' just below.
        p.Sql("INSERT INTO NETWORK_USERS (NETUSER_CODE, NETUSER_DATE, NETUSER_TIME, NETUSER_QUADRO_RIFERIMENTO, NETUSER_ACTIVE) VALUES ('OTHER', '2026-01-01', '10:00:00', 'Q2', 1), ('ME', '2026-01-02', '11:00:00', '', 1)")
        Settings.User_NAME = "ME" : Settings.User_DATE_registation = "2026-01-02" : Settings.User_TIME_registation = "11:00:00"
        Settings.User_NETWORK_board = ""
        AnswerInput("Q2")
        ' Q2 is refused because OTHER is on it, and no board is set.
        Click(p.Main.RibbonButton17)
        Assert.Contains(Messages, Function(m) m.Contains("Selected BOARD active in other NETWORK session"))
        Assert.Equal("", Settings.User_NETWORK_board)

        AnswerInput("Q1")
        ' Q1 is free: the setting, the status label and ME's row all take Q1, and OTHER's row is
        ' untouched.
        Click(p.Main.RibbonButton17)
        Settings.User_NAME = ""
        Assert.Equal("Q1", Settings.User_NETWORK_board)
        Assert.Equal("Ref.BOARD: Q1", p.Main.ToolStripStatusLabel18.Text)
        Assert.Equal({"ME|Q1", "OTHER|Q2"}, p.Sql("SELECT NETUSER_CODE, NETUSER_QUADRO_RIFERIMENTO FROM NETWORK_USERS ORDER BY NETUSER_CODE"))
        Settings.User_NETWORK_board = ""
    End Sub

    <Fact>
    Public Sub Duplicate_the_current_cable_on_the_first_free_numbers_or_after_the_last_cable_of_its_board()
        Dim p As New Project()
        Dim f = Open(p)
        AnswerInput("2")
        ' Two copies of the current cable Q1-W1001 take the next numbers on board Q1, W1003 and
        ' W1004, and keep its from board, strip and to board.
        Click(f.RibbonButton20)
        Assert.Equal({"Q1-W1003|Q1|X1|M2", "Q1-W1004|Q1|X1|M2"}, p.Sql("SELECT CAVO, DA_QUADRO, DA_MORSETTIERA, A_QUADRO FROM TABELLA_CAVI WHERE ID > 2 ORDER BY CAVO"))

        ' ToolStripMenuItem17 unchecks ToolStripMenuItem18; the next copy becomes Q1-W1005, after
        ' W1004, the last cable of board Q1.
        f.ToolStripMenuItem17.PerformClick()
        Assert.False(f.ToolStripMenuItem18.Checked)
        AnswerInput("1")
        Click(f.RibbonButton20)
        Assert.Contains("Q1-W1005", p.Sql("SELECT CAVO FROM TABELLA_CAVI"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Fly_view_shows_the_routing_and_notes_of_the_current_cable_and_moves_the_cable_table_to_it()
        Dim p As New Project()
        Dim cavi = Open(p)
        ' The fly view lists every cable and the trays of the current one, Q1-W1001 in T1 and T2,
        ' with the project note below.
        Click(p.Main.RibbonButton19)
        Dim f = OpenForm(Of DalroZo.PRJ_Tabella_CAVIflyview)()
        Assert.Equal({"Q1-W1001", "Q1-W1002"}, Values(f.C1TrueDBGrid1, "CAVO"))
        Assert.Equal({"T1", "T2"}, f.ListBox1.Items.Cast(Of String)())
        Assert.StartsWith("NOTE Project: Job", f.RichTextBox1.Text)

        ' The view follows the row on key release: moving to Q1-W1002 shows its one tray, and
        ' Button2 makes it the cable table's current cable.
        Press(f.C1TrueDBGrid1, Keys.Down, 1, "CAVO", up:=True)
        Assert.Equal({"T1"}, f.ListBox1.Items.Cast(Of String)())
        f.Button2.PerformClick()
        Assert.Equal("Q1-W1002", cavi.RibbonButton4.Text)
        Assert.Empty(Messages)
    End Sub

End Class
