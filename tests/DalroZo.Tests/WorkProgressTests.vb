Imports DalroZo
Imports Mono.Data.Sqlite

''' <summary>Work progress of cables and trays (PRJ_Work_PROGRESSevo, PRJ_Work_PROGRESS_PERCORSIevo), its reports and the summaries.</summary>
Public Class WorkProgressTests
    Implements IDisposable

    ''' <summary>
    ''' The shared settings object; Dispose clears its project name.
    ''' </summary>
    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    ''' <summary>
    ''' Files copied next to the test host by AccantoAlProgramma; Dispose deletes each of them.
    ''' </summary>
    Private ReadOnly Messi As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Set to No first, so any save prompt raised while the windows close is declined and
        ' nothing is written during cleanup.
        Answer = DialogResult.No
        CloseAll()
        Settings.ProjectNAME = ""
        For Each f In Messi
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' Under dotnet test Application.StartupPath is the test host's folder (Mono takes it from the command line), not the
    ''' program's: the files the program looks for there are put there for the test, and taken away after it.
    ''' </summary>
    Private Sub AccantoAlProgramma(ParamArray nomi() As String)
        For Each nome In nomi
            Dim f = Path.Combine(Application.StartupPath, nome)
            ' A file already present is neither copied nor recorded, so Dispose deletes only the
            ' files this test put there.
            If File.Exists(f) Then Continue For
            File.Copy(Path.Combine(ExeDir(), nome), f)
            Messi.Add(f)
        Next
    End Sub

    ''' <summary>A project with two cables in the chapters (C1, C2), one outside them and one bridge, and a tray.</summary>
    Private Function Cantiere() As Project
        ' Named Site, so every file the program writes in the project folder begins with Site, as
        ' the paths checked below show.
        Dim p As New Project("Site")
        ' Only board Q1 is a chapter, so the cable window lists C1 and C2 and leaves out C3 on
        ' board Q9; BRIDGE-C4, though on Q1, is not listed either.
        p.Sql("INSERT INTO CAPITOLI_TABELLA_CAVI (CAPITOLO, QUADRO) VALUES (1, 'Q1')")
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, QUADRO_RIFERIMENTO, DA_QUADRO, A_QUADRO, LUNGHEZZA_TOTALE, LIVELLO_CAVO) VALUES " &
              "('A', 'C2', 'FG7', 'Q1', 'Q1', 'M1', 20, '1'), ('A', 'C1', 'FG7', 'Q1', 'Q1', 'M2', 10, '1'), ('A', 'C3', 'FG7', 'Q9', 'Q9', 'M1', 5, '1'), ('A', 'BRIDGE-C4', 'FG7', 'Q1', 'Q1', 'Q1', 1, '1')")
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO, LUNGHEZZA_PERCORSO) VALUES ('A', 'T-0001-A', 'P100', 12)")
        ' Routes C1 through tray T-0001-A, so the tray window lists C1 under that tray and the web
        ' tray export carries it.
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'C1', 'T-0001-A')")
        Return p
    End Function

    Private Function ApriCavi(p As Project) As PRJ_Work_PROGRESSevo
        Click(p.Main.RibbonButton20)
        ' The window may open only after the click returns, so the message loop is pumped until it
        ' exists.
        WaitFor(Function() OpenForm(Of PRJ_Work_PROGRESSevo)() IsNot Nothing)
        Return OpenForm(Of PRJ_Work_PROGRESSevo)()
    End Function

    Private Shared Function Colonna(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, campo As String) As List(Of String)
        ' Counts the first split's rows, less the empty add-new row when AllowAddNew is on, and
        ' reads each row's cell in the column as text; e.g. 3 rows with add-new give rows 0 and 1.
        Return Enumerable.Range(0, grid.Splits(0).Rows.Count - If(grid.AllowAddNew, 1, 0)).Select(Function(i) grid(i, campo).ToString()).ToList()
    End Function

    ''' <summary>Runs SQL on another database file (a site file): the rows, fields joined by "|".</summary>
    Private Shared Function SqlFile(file As String, text As String) As List(Of String)
        Dim rows As New List(Of String)
        ' Each call opens its own connection and disposes it when done.
        Using conn As New SqliteConnection("Data Source=" & file), cmd As New SqliteCommand(text, conn)
            conn.Open()
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetValue(i).ToString())))
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>Types a value into a cell as the user does (the grid raises its update events).</summary>
    Private Shared Sub Scrivi(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, riga As Integer, campo As String, testo As String)
        grid.Row = riga
        ' Col takes a column index, so it searches for the column bound to the field; First throws
        ' if no column is bound to it.
        grid.Col = Enumerable.Range(0, grid.Columns.Count).First(Function(i) grid.Columns(i).DataField = campo)
        ' Setting EditActive on and off around the value takes the grid through an edit's start
        ' and end, which raises its update events.
        grid.EditActive = True
        grid.Columns(campo).Value = testo
        grid.EditActive = False
    End Sub

    <Fact>
    Public Sub WP_Cables_lists_the_cables_of_the_chapters_and_Save_writes_an_edit()
        Dim p = Cantiere()
        Dim wp = ApriCavi(p)
        Assert.Equal("Work Progress - Cables", wp.Text)
        Assert.Equal({"C1", "C2"}, Colonna(wp.C1TrueDBGrid1, "CAVO"))

        ' Row 1 is C2, since the grid lists C1 then C2; the edit enables Save, and the write
        ' disables it again.
        Scrivi(wp.C1TrueDBGrid1, 1, "NOTE_CAVO", "pulled on Monday")
        Assert.True(wp.ToolStripButton1.Enabled)
        wp.ToolStripButton1.PerformClick()
        Assert.Equal({"pulled on Monday"}, p.Sql("SELECT NOTE_CAVO FROM TABELLA_CAVI WHERE CAVO = 'C2'"))
        Assert.False(wp.ToolStripButton1.Enabled)

        ' The same menu item toggles the filter dropdowns: on at the first click, off at the
        ' second.
        wp.ToolStripMenuItem1.PerformClick()
        Assert.True(wp.C1TrueDBGrid1.Columns("CAVO").FilterDropdown)
        wp.ToolStripMenuItem1.PerformClick()
        Assert.False(wp.C1TrueDBGrid1.Columns("CAVO").FilterDropdown)
        ' Zoom50 gives a row height of 10 and Zoom100 gives 20.
        wp.Zoom50.PerformClick()
        Assert.Equal(10, wp.C1TrueDBGrid1.RowHeight)
        wp.Zoom100.PerformClick()
        Assert.Equal(20, wp.C1TrueDBGrid1.RowHeight)
        ' No message box appeared during any of these steps.
        Assert.Empty(Messages)

        ' View All offers to save an unsaved edit before it reloads.
        Scrivi(wp.C1TrueDBGrid1, 0, "NOTE_CAVO", "pulled on Tuesday")
        ' Yes answers the prompt to save before reloading; the edit on row 0 belongs to C1.
        Answer = DialogResult.Yes
        wp.ViewAllToolStripMenuItem.PerformClick()
        Assert.Equal({"pulled on Tuesday"}, p.Sql("SELECT NOTE_CAVO FROM TABELLA_CAVI WHERE CAVO = 'C1'"))
    End Sub

    <Fact>
    Public Sub Work_Progress_Info_Data_items_fill_every_listed_cable()
        Dim p = Cantiere()
        ' C1's code FG_7 takes its own record, not FGA7 listed before it.
        p.Sql("INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, WP_TIPO_CAVO) VALUES ('FGA7', 'Wrong')")
        ' FGA7 is listed before FG7 and FG_7, and C1 is then moved to FG_7, so the lookup has to
        ' match the code exactly and not as a LIKE pattern, where _ would match FGA7.
        p.Sql("INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO) VALUES ('FG7', 'Power', 'LV', 'G1', '3'), ('FG_7', 'Power', 'LV', 'G1', '3')")
        p.Sql("UPDATE TABELLA_CAVI SET CODICE_CAVO = 'FG_7' WHERE CAVO = 'C1'")
        Dim wp = ApriCavi(p)
        ' Yes answers every confirmation that the Insert items ask for.
        Answer = DialogResult.Yes
        Dim voci = {wp.InsertCableListNToolStripMenuItem, wp.InsertSystemsDataToolStripMenuItem, wp.InsertMacroAreaToolStripMenuItem,
                    wp.InsertPlantUnitToolStripMenuItem, wp.InsertPlantUnitsNameToolStripMenuItem, wp.InsertFloorLevelToolStripMenuItem}
        ' Each item is preceded by Rispondi with V0 to V5 in turn, and the assertion expects value
        ' i in the i-th of the six WP columns of every listed cable.
        For i = 0 To voci.Length - 1
            Rispondi("V" & i)
            voci(i).PerformClick()
        Next
        ' Fills cable type, typology, section group and wire count from ANAGRAFICA_CAVI by each
        ' cable's code; Save then writes the grid.
        wp.InsertDataFromSystemDBToolStripMenuItem.PerformClick()
        wp.ToolStripButton1.PerformClick()

        ' C3 is not listed, so all of its WP fields stay empty; LIKE 'C%' leaves out BRIDGE-C4.
        Assert.Equal({"C1|V0|V1|V2|V3|V4|V5|Power|LV|G1|3", "C2|V0|V1|V2|V3|V4|V5|Power|LV|G1|3", "C3||||||||||"},
                     p.Sql("SELECT CAVO, WP_NOME_DOC_TABELLA_CAVI, WP_TIPO_IMPIANTO, WP_MACRO_AREA, WP_AREA_IMPIANTO, WP_AREA_IMPIANTO_DESCRIZIONE, WP_LIVELLO_PIANO, " &
                           "WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO FROM TABELLA_CAVI WHERE CAVO LIKE 'C%' ORDER BY CAVO"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub Replace_a_character_in_a_column_then_Clear_work_progress_data()
        Dim p = Cantiere()
        ' Every cable gets the same note and laid values, so the changes show which rows the
        ' window touched.
        p.Sql("UPDATE TABELLA_CAVI SET NOTE_CAVO = 'a-b-a', CAVO_POSATO = 1, LUNGHEZZA_POSATA = 3")
        Dim wp = ApriCavi(p)
        ' Selecting the NOTE_CAVO column picks the column that the replacement works on.
        wp.C1TrueDBGrid1.Col = Enumerable.Range(0, wp.C1TrueDBGrid1.Columns.Count).First(Function(i) wp.C1TrueDBGrid1.Columns(i).DataField = "NOTE_CAVO")
        ' With - and / given to Rispondi, the assertion expects every - in the notes of C1 and C2
        ' turned into /, while C3, not listed, keeps its dashes.
        Rispondi("-", "/")
        Answer = DialogResult.Yes
        wp.ReplaceSpecificCHARcurrcolToolStripMenuItem1.PerformClick()
        wp.ToolStripButton1.PerformClick()
        Assert.Equal({"C1|a/b/a", "C2|a/b/a", "C3|a-b-a"}, p.Sql("SELECT CAVO, NOTE_CAVO FROM TABELLA_CAVI WHERE CAVO LIKE 'C%' ORDER BY CAVO"))

        ' Clear work progress data empties the note and the laid length and sets CAVO_POSATO false
        ' on every cable, C3 and BRIDGE-C4 included, since the DISTINCT query returns one row.
        wp.ToolStripMenuItem3.PerformClick()
        Assert.Equal({"|False|"}, p.Sql("SELECT DISTINCT NOTE_CAVO, CAVO_POSATO, LUNGHEZZA_POSATA FROM TABELLA_CAVI"))
        ' The grid is refreshed as well: its first row's note is empty.
        Assert.Equal("", wp.C1TrueDBGrid1(0, "NOTE_CAVO").ToString)
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub Site_file_export_import_and_search_of_new_cables()
        ' The site export looks for WorkPROGRESS.accdb in the startup folder, so it is copied
        ' there first.
        AccantoAlProgramma("WorkPROGRESS.accdb")
        Dim p = Cantiere()
        Dim wp = ApriCavi(p)
        wp.ToolStripMenuItem6.PerformClick()
        ' The site file's name holds the revision; the wildcard finds it, and Single requires
        ' exactly one such file.
        Dim site = Directory.GetFiles(p.Folder, "Site-WorkPROGRESS(Rev_*).accdb").Single()
        ' Only the listed cables, C1 and C2, are exported.
        Assert.Equal({"C1", "C2"}, SqlFile(site, "SELECT CAVO FROM TABELLA_CAVI ORDER BY CAVO"))

        ' The site file is edited as it would be on site: C1 is laid with length 9 and a note, and
        ' C9 is added with ID 99, a cable the project lacks.
        SqlFile(site, "UPDATE TABELLA_CAVI SET CAVO_POSATO = 1, LUNGHEZZA_POSATA = 9, AGGIORNAMENTO_CANTIERE = 'pulled' WHERE CAVO = 'C1'")
        SqlFile(site, "INSERT INTO TABELLA_CAVI (ID, CAVO) VALUES (99, 'C9')")
        Answer = DialogResult.Yes
        FileAnswer = site
        ' The import takes the site file from the dialog: C1 gets the site values back and C2
        ' stays unlaid; the read-back text ends in CR LF, as the expected strings show.
        wp.ToolStripMenuItem7.PerformClick()
        Assert.Equal({"C1|True|9|pulled" & vbCrLf, "C2|False||" & vbCrLf}, p.Sql("SELECT CAVO, CAVO_POSATO, LUNGHEZZA_POSATA, AGGIORNAMENTO_CANTIERE FROM TABELLA_CAVI WHERE CAVO IN ('C1', 'C2') ORDER BY CAVO"))

        FileAnswer = site
        ' The search for new cables puts C9, which is in the site file but not in the project,
        ' into NEWcable_SITE, and leaves TABELLA_CAVI_tmp empty.
        wp.ToolStripMenuItem8.PerformClick()
        Assert.Equal({"C9"}, SqlFile(site, "SELECT CAVO FROM NEWcable_SITE"))
        Assert.Empty(SqlFile(site, "SELECT CAVO FROM TABELLA_CAVI_tmp"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub WEB_export_writes_the_three_files_and_the_MYSQL_text_updates_the_matching_cable()
        Dim p = Cantiere()
        ' FG7's wire code W2 has wires 1 and 2, and C1 has one interconnection, so the TI file
        ' holds a row for each of C1's wires, the second with no connection.
        p.Sql("INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, CODICE_FILO) VALUES ('FG7', 'W2')")
        p.Sql("INSERT INTO ANAGRAFICA_FILI (CODICE_FILO, FILO) VALUES ('W2', '1'), ('W2', '2')")
        p.Sql("INSERT INTO TABELLA_INTERCONNESSIONI (REVISIONE_CONNESSIONE, CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE, NOTE_CONNESSIONE) VALUES ('A', 'C1', 'X1', 'Y1', 'n')")
        Dim wp = ApriCavi(p)
        wp.ExportDataForWEBToolStripMenuItem.PerformClick()
        ' Each export file's name carries the project name and a two-letter key: TC, TI or TP.
        Dim csv = Function(k As String) File.ReadAllLines(Path.Combine(p.Folder, "Site (WorkProgress '" & k & "'-Data WEB Server).csv"))
        ' TC holds one line for each listed cable, C1 first, and each line has 28 separators, so
        ' 29 fields.
        Assert.Equal(2, csv("TC").Length)
        Assert.StartsWith(";A;C1;FG7;;;Q1;;M2;;1;10;;0;0;;0;0;", csv("TC")(0))
        Assert.Equal(28, csv("TC")(0).Split(";"c).Length - 1)
        Assert.Equal({";C1;1;A;X1;Y1;n", ";C1;2;;;;"}, csv("TI").Where(Function(l) l.StartsWith(";C1;")))
        Assert.Equal({";A;C1;A;T-0001-A;P100;12;;;;"}, csv("TP"))

        Dim txt = Path.Combine(p.Folder, "dump.txt")
        Dim campi = Enumerable.Repeat("", 30).ToArray()
        ' The row has 30 fields split by |: the cable name at 3, laid length at 16, approval flag,
        ' note and refusal at 20 to 22, then the supervisor date, supervisor and installer at 26,
        ' 27 and 29, matching the columns asserted below.
        campi(3) = "C2" : campi(16) = "7" : campi(20) = "1" : campi(21) = "ok" : campi(22) = "0"
        campi(26) = "2024-05-06" : campi(27) = "sup" : campi(28) = "0000-00-00" : campi(29) = "inst"
        ' Four lines come before the data row.
        File.WriteAllLines(txt, {"h1", "h2", "h3", "h4", String.Join("|", campi)})
        Answer = DialogResult.Yes
        Rispondi("4")
        FileAnswer = txt
        wp.MYSQLTextFormatOutputToolStripMenuItem.PerformClick()
        Assert.Equal({"7|True|ok|False|sup|inst"}, p.Sql("SELECT LUNGHEZZA_POSATA, WP_CAVO_APPROVATO, WP_CAVO_NOTE_APPROVAZIONE, WP_CAVO_RIFIUTATO, WP_UTENTE_SUPERVISORE, WP_UTENTE_INSTALLATORE FROM TABELLA_CAVI WHERE CAVO = 'C2'"))
        ' The field at index 26 is stored as the supervisor's update date.
        Assert.Equal(New Date(2024, 5, 6), CDate(p.Sql("SELECT WP_DATA_AGGIORNAMENTO_SUPERVISORE FROM TABELLA_CAVI WHERE CAVO = 'C2'")(0)))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub SOLVANEX_Excel_exports_write_workbooks_holding_the_cables_and_the_trays()
        Dim p = Cantiere()
        Dim wp = ApriCavi(p)
        wp.SOLVANEXFormatToolStripMenuItem.PerformClick()
        ' Column 1 of the first sheet holds the header Cable and then the two listed cables;
        ' column 24 of C1's row holds its code.
        Dim cavi = New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(p.Folder, "Site (SOLVANEX WP_db - Table of Cables).xls"))).GetSheetAt(0)
        Assert.Equal({"Cable", "C1", "C2"}, Enumerable.Range(0, 3).Select(Function(r) cavi.GetRow(r).GetCell(1).StringCellValue))
        Assert.Equal("FG7", cavi.GetRow(1).GetCell(24).StringCellValue)

        Click(p.Main.RibbonButton97)
        Dim wpt = OpenForm(Of PRJ_Work_PROGRESS_PERCORSIevo)()
        ' The tray window writes its own workbook; row 1 is expected to hold the tray name in one
        ' of its cells, and the ?. skips empty cells.
        wpt.SOLVANEXExcelCabletrayToolStripMenuItem.PerformClick()
        Dim vie = New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(p.Folder, "Site (SOLVANEX WP_db - Cabletray).xls"))).GetSheetAt(0)
        Assert.Contains("T-0001-A", Enumerable.Range(0, vie.GetRow(1).LastCellNum).Select(Function(c) vie.GetRow(1).GetCell(c)?.ToString))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    ''' <summary>What a report window shows: the report's title, its parameters and the column of its rows.</summary>
    Private Shared Function Stampa(viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer, campo As String) As String
        ' Reads the rows from the viewer's single grid, and the viewer's labels in reverse order
        ' for the title and the parameters, joining both parts with " | ".
        Dim righe = viewer.Controls.OfType(Of DataGridView)().Single().Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(campo).Value.ToString())
        Return String.Join(" | ", viewer.Controls.OfType(Of Label)().Select(Function(l) l.Text).Reverse()) & " | " & String.Join(",", righe)
    End Function

    <Fact>
    Public Sub Print_and_Print_WEB_data_open_the_work_progress_report_of_their_mode()
        ' Both report files are looked for in the startup folder, so they are copied there for
        ' this test.
        AccantoAlProgramma("PRJ_Work_PROGRESS.rpt", "PRJ_Work_PROGRESS_WEB.rpt")
        Dim p = Cantiere()
        Dim wp = ApriCavi(p)
        wp.ToolStripButton3.PerformClick()
        Dim report = OpenForm(Of PRJ_Work_PROGRESS_REPORT)()
        ' The parameters are separated by a line feed; the rows that follow list all four cables,
        ' not only the two listed in the window.
        Assert.Equal("PRJ_Work_PROGRESS | TitoloBGA: Work PROGRESS on site (List global cables by code)" & vbLf & "DocumentNUMBER: Document: Site | C2,C1,BRIDGE-C4,C3",
                     Stampa(report.CrystalReportViewer1, "CAVO"))
        ' Closing the first report lets OpenForm find the WEB report's window instead of this one.
        report.Close()

        wp.PrintWEBDataToolStripMenuItem.PerformClick()
        Assert.StartsWith("PRJ_Work_PROGRESS_WEB | TitoloBGA: Work PROGRESS on site WEB ver.", Stampa(OpenForm(Of PRJ_Work_PROGRESS_REPORT)().CrystalReportViewer1, "CAVO"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub WP_Cabletray_lists_the_trays_fills_the_work_progress_data_and_saves()
        Dim p = Cantiere()
        ' A second tray with a longer name and no length; after the insert its group name is
        ' expected to be T-0002-B-, while T-0001-A's stays empty.
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO) VALUES ('A', 'T-0002-B-77', 'P100')")
        Click(p.Main.RibbonButton97)
        Dim wpt = OpenForm(Of PRJ_Work_PROGRESS_PERCORSIevo)()
        Assert.Equal("Work Progress - Cabletray", wpt.Text)
        Assert.Equal({"T-0001-A", "T-0002-B-77"}, Colonna(wpt.C1TrueDBGrid1, "PERCORSO"))
        ' The lower grid lists the cables routed through the current tray, here C1.
        Assert.Equal({"C1"}, Colonna(wpt.C1TrueDBGrid2, "CAVO"))

        Answer = DialogResult.Yes
        ' The Insert items run in turn, with Yes to each confirmation and the text given to
        ' Rispondi; Scrivi then sets the second tray's unit to U2, which the save keeps, while the
        ' other fields hold the inserted values.
        wpt.InsertCabletrayNToolStripMenuItem.PerformClick()
        Rispondi("U1")
        wpt.InsertPlantUnitToolStripMenuItem.PerformClick()
        Rispondi("Unit one")
        wpt.InsertPUNameToolStripMenuItem.PerformClick()
        Rispondi("North")
        wpt.InsertMacroAreaToolStripMenuItem.PerformClick()
        Scrivi(wpt.C1TrueDBGrid1, 1, "WP_AREA_IMPIANTO", "U2")
        wpt.ToolStripButton1.PerformClick()
        Assert.Equal({"T-0001-A||U1|Unit one|North", "T-0002-B-77|T-0002-B-|U2|Unit one|North"},
                     p.Sql("SELECT PERCORSO, WP_NOME_GRUPPO_PERCORSO, WP_AREA_IMPIANTO, WP_AREA_IMPIANTO_DESCRIZIONE, WP_MACRO_AREA FROM TABELLA_PERCORSI ORDER BY PERCORSO"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

    <Fact>
    Public Sub Bill_of_Material_and_the_two_Summary_prints_show_their_tables()
        AccantoAlProgramma("PRJ_Bill_of_MATERIAL_BOM-TC.rpt", "Summ_PRINT-CABLE-Order_CODE.rpt", "Summ_PRINT-CABLETRAY-Order_CODE.rpt")
        Dim p = Cantiere()
        ' The bill of material row holds only a quantity, which the report's rows show.
        p.Sql("INSERT INTO TABELLA_BILL_OF_MATERIAL (QUANTITA_WORK_PROGRESS_3) VALUES (42)")
        Click(p.Main.RibbonButton23)
        Assert.Equal("PRJ_Bill_of_MATERIAL_BOM-TC | TitoloBOM: Bill of Material - TABLE" & vbLf & "DocumentNUMBER: Document: Site | 42",
                     Stampa(OpenForm(Of PRJ_Bill_of_MATERIAL_REPORT)().CrystalReportViewer1, "QUANTITA_WORK_PROGRESS_3"))
        Click(p.Main.RibbonButton43)
        ' The summary reports have no title or parameter text, so the two separators enclose an
        ' empty string.
        Assert.Equal("Summ_PRINT-CABLE-Order_CODE |  | C2,C1,C3,BRIDGE-C4", Stampa(OpenForm(Of PRJ_Summary_PRINTOUTS)().CrystalReportViewer1, "CAVO"))
        ' Closed so that the next OpenForm finds the tray summary's window.
        OpenForm(Of PRJ_Summary_PRINTOUTS)().Close()
        Click(p.Main.RibbonButton44)
        Assert.Equal("Summ_PRINT-CABLETRAY-Order_CODE |  | T-0001-A", Stampa(OpenForm(Of PRJ_Summary_PRINTOUTS)().CrystalReportViewer1, "PERCORSO"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CSV_Report_Qt_interconnection_and_XML_Project_are_written_beside_the_project()
        Dim p = Cantiere()
        ' C1 gets three interconnections: two with a start and one with an end, so its counts in
        ' the CSV are 2 and 1; empty strings are not counted.
        p.Sql("INSERT INTO TABELLA_INTERCONNESSIONI (CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE) VALUES ('C1', 'X1', 'Y1'), ('C1', 'X2', ''), ('C1', '', '')")
        Click(p.Main.RibbonButton45)
        Dim righe = File.ReadAllLines(Path.Combine(p.Folder, "Site (Report Qt. interconnection).csv"))
        ' Rows are ordered by cable name, BRIDGE-C4 first, and each begins with an empty field.
        Assert.Equal({";CAVO;CODICE_CAVO;DA_QUADRO;A_QUADRO;PARTENZA_CONNESSIONE;ARRIVO_CONNESSIONE", ";BRIDGE-C4;FG7;Q1;Q1;0;0", ";C1;FG7;Q1;M2;2;1", ";C2;FG7;Q1;M1;0;0", ";C3;FG7;Q9;M1;0;0"}, righe)

        Click(p.Main.RibbonButton49)
        Dim ds As New DataSet
        ds.ReadXml(Path.Combine(p.Folder, "Site.xml"))
        Assert.Equal(4, ds.Tables("TABELLA_CAVI").Rows.Count)
        Assert.Equal("T-0001-A", ds.Tables("TABELLA_PERCORSI").Rows(0)("PERCORSO"))
        ' Exactly two message boxes appeared across both writes.
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Public Sub Plant_Unit_and_Reel_editors_add_edit_and_delete_rows()
        Dim p = Cantiere()
        ' Two units, U1 at row 0 and U9 at row 1.
        p.Sql("INSERT INTO TABELLA_PLANT_UNIT (REVISIONE_PU, PU) VALUES ('A', 'U1'), ('A', 'U9')")
        Click(p.Main.RibbonButton98)
        Dim pu = OpenForm(Of PRJ_Tabella_SEMPLICE)()
        Assert.Equal("Plant Unit", pu.Text)
        Assert.Equal({"U1", "U9"}, Colonna(pu.C1TrueDBGrid1, "PU"))
        Scrivi(pu.C1TrueDBGrid1, 0, "PU_DESCRIZIONE", "Unit one")
        ' Rows typed one after another, Down after each.
        pu.C1TrueDBGrid1.Row = 1
        For Each unita In {"U2", "U3"}
            Tasto(pu.C1TrueDBGrid1, Keys.Down)
            Catalogues.Scrivi(pu.C1TrueDBGrid1, "REVISIONE_PU", "A")
            Catalogues.Scrivi(pu.C1TrueDBGrid1, "PU", unita)
        Next
        Tasto(pu.C1TrueDBGrid1, Keys.Down)
        ' Row 1 is U9, the unit the final assertion no longer lists; U2 and U3, typed after it,
        ' remain.
        pu.C1TrueDBGrid1.Row = 1
        pu.C1TrueDBGrid1.Delete()
        pu.ToolStripButton1.PerformClick()
        ' A row added and saved in this window is edited and saved again.
        pu.C1TrueDBGrid1.Row = 1
        Catalogues.Scrivi(pu.C1TrueDBGrid1, "PU_DESCRIZIONE", "Unit two")
        ' The second save has to update the row that the first save inserted, giving U2 its
        ' description.
        pu.ToolStripButton1.PerformClick()
        Assert.Equal({"U1|Unit one", "U2|Unit two", "U3|"}, p.Sql("SELECT PU, PU_DESCRIZIONE FROM TABELLA_PLANT_UNIT ORDER BY PU"))
        pu.Close()

        Click(p.Main.RibbonButton21)
        Dim reel = OpenForm(Of PRJ_Tabella_SEMPLICE)()
        Assert.Equal("Reel", reel.Text)
        ' An edit left unsaved: closing asks once, Yes saves it, and that prompt is the only
        ' message recorded.
        reel.C1TrueDBGrid1(0, "BOBINA") = "R-01"
        Answer = DialogResult.Yes
        reel.Close()
        Assert.Equal({"R-01"}, p.Sql("SELECT BOBINA FROM TABELLA_BOBINE"))
        Assert.Equal({"Pelrerio Info: The database has been modified, do you want to save it ? "}, Messages)
    End Sub

    <Fact>
    Public Sub Plant_Unit_dropdown_fills_the_unit_and_its_name()
        Dim p = Cantiere()
        p.Sql("INSERT INTO TABELLA_PLANT_UNIT (REVISIONE_PU, PU, PU_DESCRIZIONE) VALUES ('A', 'U1', 'Unit one'), ('A', 'U2', 'Unit two')")
        Dim wp = ApriCavi(p)
        ' Row 1 is C2; starting an edit in WP_AREA_IMPIANTO shows the unit dropdown.
        wp.C1TrueDBGrid1.Row = 1
        wp.C1TrueDBGrid1.Col = Enumerable.Range(0, wp.C1TrueDBGrid1.Columns.Count).First(Function(i) wp.C1TrueDBGrid1.Columns(i).DataField = "WP_AREA_IMPIANTO")
        wp.C1TrueDBGrid1.EditActive = True
        Assert.True(wp.C1TrueDBDropdown1.Visible)
        ' the user clicks the second unit of the list
        Dim lista = CType(GetType(C1.Win.C1TrueDBGrid.TrueDBGridBase).GetField("View", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(wp.C1TrueDBDropdown1), DataGridView)
        lista.CurrentCell = lista(0, 1)
        lista.GetType().GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {New DataGridViewCellEventArgs(0, 1)})
        Assert.False(wp.C1TrueDBDropdown1.Visible)
        wp.ToolStripButton1.PerformClick()
        ' Only C2 gets a unit, and the dropdown also fills in the description from that unit's
        ' row.
        Assert.Equal({"C2|U2|Unit two"}, p.Sql("SELECT CAVO, WP_AREA_IMPIANTO, WP_AREA_IMPIANTO_DESCRIZIONE FROM TABELLA_CAVI WHERE WP_AREA_IMPIANTO IS NOT NULL"))
        Assert.Empty(Messages)
    End Sub

End Class
