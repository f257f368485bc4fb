Imports C1.Win.C1TrueDBGrid
Imports NPOI.XSSF.UserModel

''' <summary>
''' The catalogue forms of the "System Database" tab: the grid jobs (through PRJ_Anag_CAVIevo), the common jobs of each
''' catalogue, the library exports to the project, the work-progress update, the cable code tools and the reels.
''' </summary>
Public Class CataloguesTests
    Implements IDisposable

    ''' <summary>
    ''' Settings is the shared default settings instance, not a per-test copy, so a ProjectNAME left
    ''' in it by one test would still be there for the next; Dispose empties it for that reason.
    ''' </summary>
    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    ''' <summary>
    ''' xUnit creates a new CataloguesTests instance for each test and disposes it afterwards, so
    ''' this teardown runs after every test: CloseAll first, then the project name in the settings
    ''' is emptied.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    ''' <summary>Three rows (AB1, AB2, XY3 in the code field; group G1, G1, G2) in a table of the project or the library.</summary>
    Private Shared Sub Semina(p As Project, diSistema As Boolean, tabella As String, codice As String, Optional gruppo As String = Nothing)
        ' The statement is built by concatenating the table and column names and holds two
        ' statements. The DELETE empties the table first, so the three seeded rows are the only
        ' ones, which the exact-list asserts rely on. With ANAGRAFICA_CAVI, CODICE_CAVO and
        ' GRUPPO_CAVO it reads: DELETE FROM ANAGRAFICA_CAVI; INSERT INTO ANAGRAFICA_CAVI
        ' (CODICE_CAVO, GRUPPO_CAVO) VALUES ('AB1', 'G1'), ('AB2', 'G1'), ('XY3', 'G2').
        Dim sql = "DELETE FROM " & tabella & "; INSERT INTO " & tabella & " (" & codice & If(gruppo Is Nothing, "", ", " & gruppo) & ") VALUES " &
                  If(gruppo Is Nothing, "('AB1'), ('AB2'), ('XY3')", "('AB1', 'G1'), ('AB2', 'G1'), ('XY3', 'G2')")
        ' diSistema picks the target: True sends the SQL through Libreria to the library file
        ' beside the program, and False sends it through p.Sql.
        If diSistema Then Libreria(sql) Else p.Sql(sql)
    End Sub

    ''' <summary>
    ''' Makes the same choice as Semina, but for reads, so a theory can check the rows in whichever
    ''' database its catalogue edits; Libreria gives each row as its columns joined by "|".
    ''' </summary>
    Private Shared Function Leggi(p As Project, diSistema As Boolean, sql As String) As List(Of String)
        Return If(diSistema, Libreria(sql), p.Sql(sql))
    End Function

    ''' <summary>Opens a catalogue from its ribbon item and gives the MDI child it shows.</summary>
    Private Shared Function Apri(p As Project, voce As String) As Form
        ' voce names a property of the main form and is looked up by reflection through Campo, so
        ' a wrong or renamed item fails here at run time, not at compile time.
        Click(Campo(Of Object)(p.Main, voce))
        WaitFor(Function() p.Main.MdiChildren.Length > 0)
        ' The newest MDI child is taken as the form just opened; Apri is called again later to
        ' open a second form from the same item.
        Return p.Main.MdiChildren.Last()
    End Function

    Private Shared Sub Premi(f As Form, voce As String)
        ' Items are found by their property name and clicked with PerformClick; DoEvents then lets
        ' queued messages run before the caller asserts.
        Campo(Of ToolStripItem)(f, voce).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types into the filter bar box of a column, as the user does.</summary>
    Private Shared Sub Filtra(grid As C1TrueDBGrid, campo As String, testo As String)
        ' The filter bar is the grid's only Panel; Single throws if there is none or more than
        ' one.
        Dim bar = grid.Controls.OfType(Of Panel).Single()
        ' Filter boxes are matched to columns by position: the box at index N serves the
        ' DataGridView column whose Index is N.
        bar.Controls.OfType(Of TextBox)().ElementAt(Vista(grid).Columns(campo).Index).Text = testo
        Application.DoEvents()
    End Sub

    Private Shared Sub Cerca(grid As C1TrueDBGrid, campo As String, chiave As Keys, testo As String)
        ' The column is made current first, so the key press applies to that column.
        grid.Col = Vista(grid).Columns(campo).Index
        ' The reply is queued before the key is pressed, because RispondiInput answers the next
        ' InputBox and the key is what shows it.
        RispondiInput(testo)
        Tasto(grid, chiave)
    End Sub

#Region "Grids (through PRJ_Anag_CAVIevo)"
    <Fact>
    Public Sub Grid_shows_the_rows_and_Save_writes_an_edit_a_new_row_and_a_deleted_row()
        ' Edits AB2 and saves, then adds NEW, deletes AB1 and saves again; in ID order this leaves
        ' AB2, XY3, NEW, so the added row gets a higher ID than the seeded ones.
        Dim p As New Project()
        Semina(p, False, "ANAGRAFICA_CAVI", "CODICE_CAVO")
        Dim f = Apri(p, "RibbonButton11")
        Dim g = Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")
        Assert.Equal({"AB1", "AB2", "XY3"}, Valori(g, "CODICE_CAVO"))

        ' Scrivi writes to grid.Row, so Row 1 makes the edit land on AB2.
        g.Row = 1
        Scrivi(g, "SEZIONE_CAVO", "4x6")
        Premi(f, "SaveDBbutton")
        Assert.Equal({"4x6"}, p.Sql("SELECT SEZIONE_CAVO FROM ANAGRAFICA_CAVI WHERE CODICE_CAVO = 'AB2'"))

        Premi(f, "BindingNavigatorAddNewItem")
        Scrivi(g, "CODICE_CAVO", "NEW")
        ' Scrivi wrote NEW on the current row after AddNew, so Row is moved back to 0 to make
        ' Delete remove AB1 instead.
        g.Row = 0
        Premi(f, "BindingNavigatorDeleteItem")
        Premi(f, "SaveDBbutton")
        Assert.Equal({"AB2", "XY3", "NEW"}, p.Sql("SELECT CODICE_CAVO FROM ANAGRAFICA_CAVI ORDER BY ID"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Grid_F3_F4_and_Column_Filter_narrow_the_rows_and_View_All_shows_them_again()
        Dim p As New Project()
        Semina(p, False, "ANAGRAFICA_CAVI", "CODICE_CAVO", "GRUPPO_CAVO")
        Dim f = Apri(p, "RibbonButton11")
        Dim g = Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")

        ' The wildcard AB* keeps AB1 and AB2; the F4 search for G2 then leaves XY3, the only row
        ' seeded with group G2.
        Cerca(g, "CODICE_CAVO", Keys.F3, "AB*")
        Assert.Equal({"AB1", "AB2"}, Valori(g, "CODICE_CAVO"))
        Cerca(g, "CODICE_CAVO", Keys.F4, "G2")
        Assert.Equal({"XY3"}, Valori(g, "CODICE_CAVO"))
        Premi(f, "ViewAllToolStripMenuItem")
        ' A RowCount of 3 shows that View All drops the earlier searches.
        Assert.Equal(3, Vista(g).RowCount)

        Premi(f, "ColumnFilterToolStripMenuItem")
        Assert.True(g.Columns.Cast(Of C1DataColumn).All(Function(c) c.FilterDropdown))
        Filtra(g, "GRUPPO_CAVO", "G1")
        Assert.Equal({"AB1", "AB2"}, Valori(g, "CODICE_CAVO"))
        Premi(f, "ColumnFilterToolStripMenuItem")
        Assert.False(g.Columns.Cast(Of C1DataColumn).Any(Function(c) c.FilterDropdown))
        Premi(f, "ViewAllToolStripMenuItem")
        Assert.Equal(3, Vista(g).RowCount)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Grid_keeps_column_widths_and_order_from_close_to_the_next_open()
        Dim p As New Project()
        ' The XML file beside the program is deleted so that nothing saved by an earlier run is
        ' present when the form first opens; otherwise iniziale could already equal the saved
        ' order.
        File.Delete(Path.Combine(ExeDir(), "Cevo.PRJ_ANA_CAV.Grd-01.xml"))
        Dim f = Apri(p, "RibbonButton11")
        Dim colonne = Vista(Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1"))
        ' Names are sorted by DisplayIndex, the order on screen; moving a column changes its
        ' DisplayIndex but not its Index.
        Dim ordine = Function() String.Join(" ", colonne.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name))
        Dim iniziale = ordine()
        colonne.Columns("SEZIONE_CAVO").Width = 211
        colonne.Columns("SEZIONE_CAVO").DisplayIndex = 0
        Dim salvato = ordine()
        Assert.NotEqual(iniziale, salvato)
        ' ToolStripButton1 is pressed on the first form; the second form, opened from the same
        ' item, must then show width 211 and the changed order.
        Premi(f, "ToolStripButton1")

        colonne = Vista(Campo(Of C1TrueDBGrid)(Apri(p, "RibbonButton11"), "C1TrueDBGrid1"))
        Assert.Equal(211, colonne.Columns("SEZIONE_CAVO").Width)
        Assert.Equal(salvato, ordine())
    End Sub

    <Fact>
    Public Sub Grid_Export_writes_a_workbook_holding_the_rows()
        Dim p As New Project()
        Semina(p, False, "ANAGRAFICA_CAVI", "CODICE_CAVO")
        Dim f = Apri(p, "RibbonButton11")
        ' FileAnswer is set before the export, so the file the export asks for is cables.xlsx in
        ' the project folder.
        FileAnswer = Path.Combine(p.Folder, "cables.xlsx")
        Premi(f, "ExportDataToolStripMenuItem")

        Using stream = File.OpenRead(Path.Combine(p.Folder, "cables.xlsx"))
            Dim sheet = New XSSFWorkbook(stream).GetSheetAt(0)
            ' Row 0 is the header and is searched for CODICE_CAVO by name. In NPOI, LastCellNum is
            ' one past the last cell index, and LastRowNum is the zero-based index of the last
            ' row, so three data rows give LastRowNum 3 and Range(1, 3) reads rows 1 to 3.
            Dim colonna = Enumerable.Range(0, sheet.GetRow(0).LastCellNum).First(Function(c) sheet.GetRow(0).GetCell(c).StringCellValue = "CODICE_CAVO")
            Assert.Equal({"AB1", "AB2", "XY3"}, Enumerable.Range(1, sheet.LastRowNum).Select(Function(r) sheet.GetRow(r).GetCell(colonna).StringCellValue))
        End Using
    End Sub

    <Fact>
    Public Sub Global_cable_types_View_All_lists_every_cable_and_Apply_gives_them_the_chosen_type()
        Dim p As New Project()
        ' TABELLA_CAVI starts with diameters 9 and 20, which the apply step must overwrite.
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, SEZIONE_CAVO, DIAMETRO_CAVO) VALUES ('W1', '3x2.5', 9), ('W2', '4x16', 20)")
        ' A type whose diameter is not known yet.
        p.Sql("DELETE FROM ANAGRAFICA_CAVI; INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO) VALUES ('FG7', '3G1.5', 'FG7OR')")
        Dim f = Apri(p, "RibbonButton95")
        Dim g = Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")
        Premi(f, "ViewAllToolStripMenuItem")
        ' Blank CAVO values are dropped before comparing, so only the two seeded cables are
        ' checked.
        Assert.Equal({"W1", "W2"}, Valori(g, "CAVO").Where(Function(v) v <> ""))

        Answer = DialogResult.Yes
        Premi(f, "ApplyForCurrentSelectionToolStripMenuItem")
        ' The trailing "|" shows that DIAMETRO_CAVO ends empty: the chosen type has no diameter,
        ' and the seeded 9 and 20 are overwritten, while code, section and type are copied from
        ' the catalogue row.
        Assert.Equal({"W1|FG7|3G1.5|FG7OR|", "W2|FG7|3G1.5|FG7OR|"}, p.Sql("SELECT CAVO, CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO FROM TABELLA_CAVI ORDER BY CAVO"))
        ' Messages holds the confirmation question and then the success notice, in that order.
        Assert.Equal({"Pelrerio Info: Do you want apply current Cable Type (C.Evo db System) to cable in current selection ?", "Pelrerio Info: Cable code update successfully executed ... "}, Messages)
    End Sub
#End Region

#Region "Each catalogue"
    <Theory>
    <InlineData("RibbonButton13", True, "ANAGRAFICA_PERCORSI", "CODICE_PERCORSO", "GRUPPO_PERCORSO")>
    <InlineData("RibbonButton14", True, "ANAGRAFICA_CAVI", "CODICE_CAVO", "GRUPPO_CAVO")>
    <InlineData("RibbonButton15", True, "ANAGRAFICA_FILI", "CODICE_FILO", "FILO")>
    <InlineData("RibbonButton10", False, "ANAGRAFICA_PERCORSI", "CODICE_PERCORSO", "GRUPPO_PERCORSO")>
    <InlineData("RibbonButton12", False, "ANAGRAFICA_FILI", "CODICE_FILO", "FILO")>
    Public Sub Catalogue_lists_searches_filters_and_views_all(voce As String, diSistema As Boolean, tabella As String, codice As String, gruppo As String)
        Dim p As New Project()
        Semina(p, diSistema, tabella, codice, gruppo)
        Dim f = Apri(p, voce)
        Dim g = Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")
        ' For ANAGRAFICA_FILI the group values G1 and G2 are seeded into the FILO column, which
        ' the theory passes as gruppo.
        Assert.Equal({"AB1", "AB2", "XY3"}, Valori(g, codice))

        Cerca(g, codice, Keys.F3, "AB*")
        Assert.Equal({"AB1", "AB2"}, Valori(g, codice))
        Cerca(g, codice, Keys.F4, "G2")
        Assert.Equal({"XY3"}, Valori(g, codice))
        Premi(f, "ViewAllToolStripMenuItem")
        Assert.Equal(3, Vista(g).RowCount)

        Premi(f, "ColumnFilterToolStripMenuItem")
        Assert.True(g.Columns.Cast(Of C1DataColumn).All(Function(c) c.FilterDropdown))
        Filtra(g, gruppo, "G1")
        Assert.Equal({"AB1", "AB2"}, Valori(g, codice))
        Premi(f, "ColumnFilterToolStripMenuItem")
        Assert.False(g.Columns.Cast(Of C1DataColumn).Any(Function(c) c.FilterDropdown))
        Premi(f, "ViewAllToolStripMenuItem")
        Assert.Equal(3, Vista(g).RowCount)
        ' First throws if row 0 has no empty cell; only the code and group columns were seeded,
        ' which leaves others blank. Messages is still empty afterwards.
        CopiaCellaVuota(f, g)
        Assert.Empty(Messages)
    End Sub

    <Theory>
    <InlineData("RibbonButton13", True, "ANAGRAFICA_PERCORSI", "CODICE_PERCORSO")>
    <InlineData("RibbonButton14", True, "ANAGRAFICA_CAVI", "CODICE_CAVO")>
    <InlineData("RibbonButton15", True, "ANAGRAFICA_FILI", "CODICE_FILO")>
    <InlineData("RibbonButton10", False, "ANAGRAFICA_PERCORSI", "CODICE_PERCORSO")>
    <InlineData("RibbonButton11", False, "ANAGRAFICA_CAVI", "CODICE_CAVO")>
    <InlineData("RibbonButton12", False, "ANAGRAFICA_FILI", "CODICE_FILO")>
    Public Sub Catalogue_saves_edits_new_and_deleted_rows_deletes_filtered_rows_and_exports(voce As String, diSistema As Boolean, tabella As String, codice As String)
        Dim p As New Project()
        Semina(p, diSistema, tabella, codice)
        Dim f = Apri(p, voce)
        Dim g = Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")
        g.Row = 1
        Scrivi(g, codice, "AB2X")
        Premi(f, "BindingNavigatorAddNewItem")
        Scrivi(g, codice, "NEW")
        g.Row = 0
        Premi(f, "BindingNavigatorDeleteItem")
        Premi(f, "SaveDBbutton")
        ' Same sequence as the cable grid test, but the edit renames AB2 to AB2X, and the rows are
        ' read from the catalogue's own database.
        Assert.Equal({"AB2X", "XY3", "NEW"}, Leggi(p, diSistema, "SELECT " & codice & " FROM " & tabella & " ORDER BY ID"))

        ' View All offers to save an unsaved edit before it reloads.
        g.Row = 0
        ' After the save, row 0 holds AB2X, because AB1 was deleted; this edit is left unsaved.
        Scrivi(g, codice, "AB2XY")
        ' Yes accepts the offer to save; the assert reads the database to show that the edit was
        ' written before the reload.
        Answer = DialogResult.Yes
        Premi(f, "ViewAllToolStripMenuItem")
        Assert.Equal({"AB2XY", "XY3", "NEW"}, Leggi(p, diSistema, "SELECT " & codice & " FROM " & tabella & " ORDER BY ID"))

        ' "X" matches AB2XY and XY3 but not NEW, so deleting the filtered rows leaves only NEW;
        ' one row needs no ORDER BY.
        Filtra(g, codice, "X")
        Premi(f, "DeleteFilteredDataToolStripMenuItem")
        Assert.Equal({"NEW"}, Leggi(p, diSistema, "SELECT " & codice & " FROM " & tabella))

        Filtra(g, codice, "")
        FileAnswer = Path.Combine(p.Folder, "export.xlsx")
        Premi(f, "ExportDataToolStripMenuItem")
        Using stream = File.OpenRead(Path.Combine(p.Folder, "export.xlsx"))
            Dim sheet = New XSSFWorkbook(stream).GetSheetAt(0)
            ' With the filter cleared, LastRowNum 1 means a header row plus the single remaining
            ' row.
            Assert.Equal(1, sheet.LastRowNum)
        End Using
    End Sub

    <Theory>
    <InlineData("RibbonButton13", "ANAGRAFICA_PERCORSI")>
    <InlineData("RibbonButton14", "ANAGRAFICA_CAVI")>
    <InlineData("RibbonButton15", "ANAGRAFICA_FILI")>
    <InlineData("RibbonButton10", "ANAGRAFICA_PERCORSI")>
    <InlineData("RibbonButton11", "ANAGRAFICA_CAVI")>
    <InlineData("RibbonButton12", "ANAGRAFICA_FILI")>
    Public Sub Catalogue_Print_opens_its_report_with_its_table(voce As String, tabella As String)
        Dim p As New Project()
        Dim f = Apri(p, voce)
        ' No rows are seeded; the report form only needs the catalogue to be open.
        Premi(f, "ToolStripButton3")
        ' The prefix ANAGRAFICA_ is 11 characters long, so Substring(11) turns ANAGRAFICA_CAVI
        ' into CAVI, and the expected message names Anag_REPORT_CAVI.rpt.
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(r) r.Name.EndsWith("Anag_REPORT") AndAlso r.Visible)
        ' Application.StartupPath is the test host's folder here, which holds no report file: the report form says which one it needs.
        Assert.Equal({"DalroZo: Unable to locate report file:" & vbCrLf & Application.StartupPath & "\Anag_REPORT_" & tabella.Substring(11) & ".rpt"}, Messages)
    End Sub
#End Region

#Region "Library exports to the project"
    <Theory>
    <InlineData("RibbonButton14", "ANAGRAFICA_CAVI", "CODICE_CAVO", "GRUPPO_CAVO")>
    <InlineData("RibbonButton13", "ANAGRAFICA_PERCORSI", "CODICE_PERCORSO", "GRUPPO_PERCORSO")>
    Public Sub Library_Sel_Group_then_Export_to_PRJ_copies_the_group_into_the_project(voce As String, tabella As String, codice As String, gruppo As String)
        Dim p As New Project()
        Semina(p, True, tabella, codice, gruppo)
        Dim f = Apri(p, voce)
        Dim g = Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")
        ' Row 1 is AB2, in group G1; ToolStripButton4 then narrows the grid to that group, AB1 and
        ' AB2.
        g.Row = 1
        Premi(f, "ToolStripButton4")
        Assert.Equal({"AB1", "AB2"}, Valori(g, codice))
        Premi(f, "ToolStripButton5")
        ' Only the G1 rows reach the project, each with its group; XY3 in G2 does not.
        Assert.Equal({"AB1|G1", "AB2|G1"}, p.Sql("SELECT " & codice & ", " & gruppo & " FROM " & tabella & " ORDER BY ID"))
        Assert.Contains(Messages, Function(m) m.Contains("Group Successfully exported"))

        ' Exporting the same group a second time reports it as existing, and the count of 2 shows
        ' no rows were duplicated.
        Premi(f, "ToolStripButton4")
        Premi(f, "ToolStripButton5")
        Assert.Contains(Messages, Function(m) m.Contains("Existing GROUP in the current project"))
        Assert.Equal(2, p.Sql("SELECT ID FROM " & tabella).Count)
    End Sub

    <Fact>
    Public Sub Wires_Export_to_PRJ_replaces_the_project_wires_and_Export_Bridge_the_BR_wires()
        Dim p As New Project()
        Libreria("DELETE FROM ANAGRAFICA_FILI; INSERT INTO ANAGRAFICA_FILI (CODICE_FILO, DESCRIZIONE) VALUES ('W1', 'wire'), ('BR1', 'bridge'), ('BR2', 'bridge')")
        ' OLD is in the project but not in the library, so its absence after ToolStripButton5
        ' shows the project's wires were replaced, not merged.
        p.Sql("INSERT INTO ANAGRAFICA_FILI (CODICE_FILO) VALUES ('OLD')")
        Dim f = Apri(p, "RibbonButton15")
        Answer = DialogResult.Yes
        Premi(f, "ToolStripButton5")
        Assert.Equal({"W1|wire", "BR1|bridge", "BR2|bridge"}, p.Sql("SELECT CODICE_FILO, DESCRIZIONE FROM ANAGRAFICA_FILI ORDER BY ID"))

        ' The library bridge rows and the project's W1 are changed separately, so ToolStripButton4
        ' can be seen to refresh the BR rows while leaving W1's "own" description alone.
        Libreria("UPDATE ANAGRAFICA_FILI SET DESCRIZIONE = 'new bridge' WHERE CODICE_FILO LIKE 'BR%'")
        p.Sql("UPDATE ANAGRAFICA_FILI SET DESCRIZIONE = 'own' WHERE CODICE_FILO = 'W1'")
        Premi(f, "ToolStripButton4")
        ' The ORDER BY puts W1 first and the rest by ID, so the check does not depend on which IDs
        ' the BR rows hold.
        Assert.Equal({"W1|own", "BR1|new bridge", "BR2|new bridge"}, p.Sql("SELECT CODICE_FILO, DESCRIZIONE FROM ANAGRAFICA_FILI ORDER BY CODICE_FILO = 'W1' DESC, ID"))
        Assert.Equal(2, Messages.Where(Function(m) m.Contains("Data Successfully exported")).Count)
    End Sub

    <Fact>
    Public Sub Library_exports_ask_for_a_project_when_none_is_open()
        Dim p As New Project()
        Semina(p, True, "ANAGRAFICA_FILI", "CODICE_FILO")
        ' Once RibbonButton67 has been clicked, each of the two export buttons records the project
        ' prompt, which gives a count of 2.
        Click(p.Main.RibbonButton67)
        Dim f = Apri(p, "RibbonButton15")
        Premi(f, "ToolStripButton5")
        Premi(f, "ToolStripButton4")
        Assert.Equal(2, Messages.Where(Function(m) m.Contains("Select a project to continue")).Count)
    End Sub
#End Region

#Region "Project catalogue tools"
    <Fact>
    Public Sub Update_WP_data_from_the_library_fills_the_work_progress_columns()
        Dim p As New Project()
        Libreria("DELETE FROM ANAGRAFICA_CAVI; INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO) VALUES ('C1', 'power', 'LV', '1.5', '3')")
        ' C1 matches a library row and C9 does not; C9's WP_TIPO_CAVO of 'old' is there to show
        ' what happens to a code missing from the library.
        p.Sql("INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, WP_TIPO_CAVO) VALUES ('C1', NULL), ('C9', 'old')")
        Dim f = Apri(p, "RibbonButton11")
        Answer = DialogResult.Yes
        Premi(f, "UpgradeDataFROMCEvoDbSystemToolStripMenuItem")
        ' Save is pressed because the assert reads the database, not the grid.
        Premi(f, "SaveDBbutton")
        ' C1 takes all four WP values from the library; C9 ends with all four empty, so its 'old'
        ' value is cleared too.
        Assert.Equal({"C1|power|LV|1.5|3", "C9||||"}, p.Sql("SELECT CODICE_CAVO, WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO FROM ANAGRAFICA_CAVI ORDER BY ID"))
        Assert.Contains(Messages, Function(m) m.Contains("UPDATE function completed successfully"))
    End Sub

    ''' <summary>Three cables without a cable code and one with; two cable types, T2 chosen by an F3 search.</summary>
    Private Shared Function Cavi(voce As String) As Project
        Dim p As New Project()
        ' Two catalogue rows give the cable types; T2 carries the values every apply test expects:
        ' 4x6, FG16, 18, W2.
        p.Sql("INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO) VALUES ('T1', '3x1.5', 'FG7', 10, 'W1'), ('T2', '4x6', 'FG16', 18, 'W2')")
        ' W001 to W003 have section '.....', and W004 has '2x1'; W001, W003 and W004 share note
        ' N1, and W002 has N2.
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, SEZIONE_CAVO, NOTE_CAVO) VALUES ('W001', '.....', 'N1'), ('W002', '.....', 'N2'), ('W003', '.....', 'N1'), ('W004', '2x1', 'N1')")
        Dim f = Apri(p, voce)
        ' The F3 search makes T2 the current row of the second grid, which is the type the apply
        ' items use; Answer is set to Yes afterwards for the confirmation they ask.
        Cerca(Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid2"), "CODICE_CAVO", Keys.F3, "T2")
        Answer = DialogResult.Yes
        Return p
    End Function

    <Fact>
    Public Sub Cable_code_Management_applies_the_chosen_type_to_every_listed_cable()
        Dim p = Cavi("RibbonButton95")
        Dim f = p.Main.MdiChildren.Single()
        ' This form lists all four cables, W004 included.
        Assert.Equal(4, Vista(Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")).RowCount)
        Premi(f, "ApplyForCurrentSelectionToolStripMenuItem")
        Assert.Equal({"W001|T2|4x6|FG16|18|W2", "W002|T2|4x6|FG16|18|W2", "W003|T2|4x6|FG16|18|W2", "W004|T2|4x6|FG16|18|W2"},
                     p.Sql("SELECT CAVO, CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO FROM TABELLA_CAVI ORDER BY ID"))
        Assert.Contains(Messages, Function(m) m.Contains("Cable code update successfully executed"))
    End Sub

    <Fact>
    Public Sub Null_cable_code_Management_assigns_a_type_to_the_cables_without_one()
        Dim p = Cavi("RibbonButton22")
        Dim f = p.Main.MdiChildren.Single()
        ' This form lists only W001 to W003, the cables with section '.....'; W004 is left out.
        Assert.Equal({"W001", "W002", "W003"}, Valori(Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1"), "CAVO"))
        Premi(f, "ApplyForCurrentSelectionToolStripMenuItem")
        Assert.Equal({"W001|T2", "W002|T2", "W003|T2", "W004|"}, p.Sql("SELECT CAVO, CODICE_CAVO FROM TABELLA_CAVI ORDER BY ID"))
        ' The applied cables leave the list, so the grid ends empty while W004 keeps no code.
        Assert.Equal(0, Vista(Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1")).RowCount)
    End Sub

    <Fact>
    Public Sub Null_cable_code_Management_assigns_a_type_to_every_cable_with_the_same_3D_note()
        Dim p = Cavi("RibbonButton22")
        Dim f = p.Main.MdiChildren.Single()
        Premi(f, "ApplyForEqual3DCableNoteToolStripMenuItem")
        ' The note is taken from the current row, W001 with N1, so T2 also reaches W004, which
        ' this form never listed; W002, with note N2, stays uncoded and is the only row left.
        Assert.Equal({"W001|T2", "W002|", "W003|T2", "W004|T2"}, p.Sql("SELECT CAVO, CODICE_CAVO FROM TABELLA_CAVI ORDER BY ID"))
        Assert.Equal({"W002"}, Valori(Campo(Of C1TrueDBGrid)(f, "C1TrueDBGrid1"), "CAVO"))
    End Sub

    <Fact>
    Public Sub Null_cable_code_F4_search_keeps_to_the_cables_without_a_code()
        Dim p = Cavi("RibbonButton22")
        Dim g = Campo(Of C1TrueDBGrid)(p.Main.MdiChildren.Single(), "C1TrueDBGrid1")
        ' N1 matches W001, W003 and W004, but W004 is not listed by this form, so the search keeps
        ' to W001 and W003.
        Cerca(g, "CAVO", Keys.F4, "N1")
        Assert.Equal({"W001", "W003"}, Valori(g, "CAVO"))
    End Sub
#End Region

#Region "Reels"
    <Fact>
    Public Sub Reel_form_lists_adds_edits_and_deletes_reels()
        Dim p As New Project()
        p.Sql("INSERT INTO ANAGRAFICA_BOBINE (CODICE_BOBINA, DIAMETRO_BOBINA) VALUES ('R1', 1000), ('R2', 1200)")
        Click(p.Main.RibbonButton52)
        ' This form is reached through its My.Forms default instance, so its controls are used
        ' directly instead of through Campo.
        Dim f = DalroZo.My.MyProject.Forms.PRJ_Anag_BOBINE
        Dim g = f.C1TrueDBGrid1
        Assert.Equal({"R1", "R2"}, Valori(g, "CODICE_BOBINA"))

        g.Row = 1
        Scrivi(g, "DIAMETRO_BOBINA", "1400")
        f.BindingNavigatorAddNewItem.PerformClick()
        Scrivi(g, "CODICE_BOBINA", "R3")
        g.Row = 0
        f.BindingNavigatorDeleteItem.PerformClick()
        f.SaveDBbutton.PerformClick()
        ' R2 takes 1400, R3 is added without a diameter, and R1 is deleted, which leaves R2 and R3
        ' in ID order.
        Assert.Equal({"R2|1400", "R3|"}, p.Sql("SELECT CODICE_BOBINA, DIAMETRO_BOBINA FROM ANAGRAFICA_BOBINE ORDER BY ID"))
        Assert.Empty(Messages)
    End Sub
#End Region

End Class
