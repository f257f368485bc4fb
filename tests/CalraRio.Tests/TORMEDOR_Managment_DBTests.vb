Imports System.IO
Imports CalraRio
Imports Xunit

''' <summary>
''' Runs TORMEDOR_Managment_DB's compaction and upgrade against SQLite project files that
''' ProjectDatabase builds in their own temp folders.
''' </summary>
Public Class TORMEDOR_Managment_DBTests

    ' The tables and columns that AggiornaDB_Pelrerio adds, as project.sql holds them.
    Private Shared ReadOnly CreatedTables As String() = {"REFERENCE_DRAWINGS", "NETWORK_USERS", "STATISTICS_USERS", "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI",
        "PELRERIO_VERSION", "TABELLA_BOBINE", "CARTIGLIO_TABELLA_BOBINE", "PRINT_TABELLA_BOBINE", "PRINT_RM_001", "ANAGRAFICA_BOBINE", "PRINT_TI_010",
        "TABELLA_PLANT_UNIT", "PRINT_TCI_010", "PRINT_TABELLA_CAVI_INTERCONNESSIONI"}
    ''' <summary>
    ''' Each entry is "tables : columns"; the upgrade test drops every listed column from every
    ''' listed table, so the first entry stands for sixteen columns.
    ''' </summary>
    Private Shared ReadOnly AddedColumns As String() = {
        "CARTIGLIO_TABELLA_CAVI CARTIGLIO_TABELLA_INTERCONNESSIONI CARTIGLIO_TABELLA_PASSERELLE CARTIGLIO_TABELLA_TUBI : TITOLO_3 REPLACES SCALE_DOC FORMAT SHEETS",
        "TABELLA_BILL_OF_MATERIAL : QUANTITA_WORK_PROGRESS_3 QUANTITA_WORK_PROGRESS_4",
        "TABELLA_RIEMPIMENTI : INSTRADAMENTO_CAD",
        "TABELLA_INTERCONNESSIONI : MEMO_CONNESSIONE",
        "PRINT_TABELLA_CABLESCHEDULE : PERCORSI2",
        "PRINT_CI_001 : QUADRO_RIFERIMENTO",
        "ANAGRAFICA_CAVI : WP_TIPO_CAVO WP_TIPOLOGIA_CAVO WP_GRUPPO_PER_SEZIONE WP_FILI_CAVO",
        "TABELLA_PERCORSI : DATI_CAD MARKER WP_NOME_GRUPPO_PERCORSO WP_AREA_IMPIANTO WP_AREA_IMPIANTO_DESCRIZIONE WP_MACRO_AREA",
        "TABELLA_CAVI : LUNGHEZZA_CAD CAVO_CANCELLATO AGGIORNAMENTO_CANTIERE WP_AREA_IMPIANTO WP_CAVO_APPROVATO WP_CAVO_NOTE_APPROVAZIONE " &
            "WP_CAVO_RIFIUTATO WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE WP_CAVO_RIFIUTATO_NOTE_STORICO " &
            "WP_DATA_AGGIORNAMENTO_SUPERVISORE WP_UTENTE_SUPERVISORE WP_DATA_AGGIORNAMENTO_INSTALLATORE WP_UTENTE_INSTALLATORE " &
            "WP_AREA_IMPIANTO_DESCRIZIONE WP_LIVELLO_PIANO WP_TIPO_CAVO WP_TIPOLOGIA_CAVO WP_GRUPPO_PER_SEZIONE WP_FILI_CAVO " &
            "WP_NOME_DOC_TABELLA_CAVI WP_TIPO_IMPIANTO WP_MACRO_AREA"}

    <Fact>
    Public Sub CompattaDB_Pelrerio_compacts_the_project_in_place()
        Dim project As New ProjectDatabase("Job")
        ' Two cables to keep, then 300 events of 2000-digit text (printf pads each number with
        ' zeros), all deleted again, which leaves free pages in the file for the compaction to
        ' reclaim.
        project.Run("INSERT INTO TABELLA_CAVI (CAVO, DIAMETRO_CAVO) VALUES ('W1', 12.5), ('W2', 7);" &
                    "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 300) INSERT INTO TABELLA_EVENTI (EVENTO) SELECT printf('%.2000d', i) FROM n;" &
                    "DELETE FROM TABELLA_EVENTI")
        Dim size = New FileInfo(project.FilePath).Length
        ' A compacted copy left by an earlier run does not stop the compaction.
        File.WriteAllText(Path.Combine(project.Folder, "Jobcompact.ACCDB"), "")

        ' The arguments are project name, folder, file name and password.
        Assert.Equal(True, TORMEDOR_Managment_DB.CompattaDB_Pelrerio("Job", project.Folder, "Job.accdb", "pw"))

        Assert.True(New FileInfo(project.FilePath).Length < size)
        Assert.Equal({"0"}, project.Query("PRAGMA freelist_count"))
        Assert.Equal({"W1|12.5", "W2|7"}, project.Query("SELECT CAVO, DIAMETRO_CAVO FROM TABELLA_CAVI ORDER BY ID"))
        ' The stale Jobcompact.ACCDB is gone too: only the compacted project is left in the
        ' folder.
        Assert.Equal({"Job.accdb"}, Directory.GetFiles(project.Folder).Select(Function(f) Path.GetFileName(f)))
    End Sub

    <Fact>
    Public Sub CompattaDB_Pelrerio_leaves_an_open_project_alone()
        Dim project As New ProjectDatabase("Job")
        project.Run("INSERT INTO TABELLA_CAVI (CAVO) VALUES ('W1'); DELETE FROM TABELLA_CAVI")
        ' An empty Job.ldb beside the project is enough for the call to treat it as open and
        ' refuse; the project's bytes stay the same and both files remain.
        File.WriteAllText(Path.Combine(project.Folder, "Job.ldb"), "")
        Dim before = File.ReadAllBytes(project.FilePath)

        Assert.Equal(False, TORMEDOR_Managment_DB.CompattaDB_Pelrerio("Job", project.Folder, "Job.accdb", "pw"))

        Assert.Equal(before, File.ReadAllBytes(project.FilePath))
        Assert.Equal(2, Directory.GetFiles(project.Folder).Length)
    End Sub

    <Fact>
    Public Sub AggiornaDB_Pelrerio_brings_an_old_project_to_the_current_schema_once()
        Dim current = New ProjectDatabase("Current").Schema()
        Dim project As New ProjectDatabase("Job")
        ' An old project: without the upgrade's tables and columns, EVENTO still short text, FILO still required
        ' (the upgrade drops a required FILO; a new project has it nullable, and the upgrade keeps that one).
        Dim old = CreatedTables.Select(Function(t) "DROP TABLE " & t).ToList()
        ' Splits each entry at the colon into a table list and a column list, e.g.
        ' "TABELLA_RIEMPIMENTI : INSTRADAMENTO_CAD" gives one table and one column; the query
        ' pairs every table with every column, one DROP COLUMN each.
        For Each line In AddedColumns.Select(Function(l) l.Split(":"c).Select(Function(part) part.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).ToArray())
            old.AddRange(From t In line(0) From c In line(1) Select "ALTER TABLE " & t & " DROP COLUMN " & c)
        Next
        ' EVENTO and FILO are dropped and added back in their old forms, TEXT(255) and required;
        ' an event '007' and a cable are inserted to check that the data survives.
        project.Run(String.Join(";", old) & ";" &
                    "ALTER TABLE TABELLA_EVENTI DROP COLUMN EVENTO; ALTER TABLE TABELLA_EVENTI ADD COLUMN EVENTO TEXT(255) COLLATE NOCASE;" &
                    "ALTER TABLE TABELLA_INTERCONNESSIONI DROP COLUMN FILO; ALTER TABLE TABELLA_INTERCONNESSIONI ADD COLUMN FILO TEXT(6) COLLATE NOCASE NOT NULL DEFAULT '';" &
                    "INSERT INTO TABELLA_EVENTI (EVENTO) VALUES ('007'); INSERT INTO TABELLA_CAVI (CAVO) VALUES ('W1')")
        Assert.NotEqual(current, project.Schema())

        Using boxes As New MessageBoxes()
            TORMEDOR_Managment_DB.AggiornaDB_Pelrerio(project.Folder, "Job.accdb", "pw")
            ' Every box the upgrade shows must be one of its own update messages; MessageBoxes
            ' closes each with OK.
            Assert.All(boxes.Texts, Sub(text) Assert.StartsWith("Update Pelrerio.DB", text))
        End Using
        ' The upgrade drops a required FILO and doesn't add it back, so the project ends with no
        ' FILO column and the current schema's FILO row is left out.
        Assert.Equal(current.Where(Function(c) Not c.StartsWith("TABELLA_INTERCONNESSIONI|FILO|")), project.Schema())
        ' The leading zeros survive the change of EVENTO's type.
        Assert.Equal({"007"}, project.Query("SELECT EVENTO FROM TABELLA_EVENTI"))
        ' The existing cable gets the new WP_CAVO_APPROVATO column's default, which reads back as
        ' Boolean False.
        Assert.Equal({"W1|False"}, project.Query("SELECT CAVO, WP_CAVO_APPROVATO FROM TABELLA_CAVI"))

        ' A second run on the upgraded project must show no message and leave every stored CREATE
        ' statement unchanged.
        Dim upgraded = project.Query("SELECT sql FROM sqlite_master")
        Using boxes As New MessageBoxes()
            TORMEDOR_Managment_DB.AggiornaDB_Pelrerio(project.Folder, "Job.accdb", "pw")
            Assert.Empty(boxes.Texts)
        End Using
        Assert.Equal(upgraded, project.Query("SELECT sql FROM sqlite_master"))
    End Sub

End Class
