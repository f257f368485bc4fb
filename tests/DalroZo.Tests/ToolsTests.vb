Imports Mono.Data.Sqlite

''' <summary>The Tools items of MDIParent1: EPLAN import, Split project, statistics, event log, hardware information.</summary>
Public Class ToolsTests
    Implements IDisposable

    ''' <summary>
    ''' Closes every window the test left and clears the project name, so no window or open project
    ''' carries over to the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        DalroZo.My.MySettings.Default.ProjectNAME = ""
    End Sub

    ''' <summary>
    ''' Unlike Project.Sql, it opens any database file and keeps only the first column of each row,
    ''' as text; it reads the files the split writes.
    ''' </summary>
    Private Shared Function Sql(file As String, text As String) As List(Of String)
        Dim rows As New List(Of String)
        Using conn As New SqliteConnection("Data Source=" & file), cmd As New SqliteCommand(text, conn)
            conn.Open()
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    rows.Add(reader.GetValue(0).ToString())
                End While
            End Using
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub Eplan_import_creates_the_cables_and_interconnections_and_logs_the_malformed_line()
        ' The default project name Job is the one in the log file name checked below.
        Dim p As New Project()
        Dim csv = Path.Combine(p.Folder, "cavi.csv")
        ' Two header lines come first, then Cable;From;To rows: three wires of W1, then a line
        ' with no separators (the sixth file line, the one expected in the log), then two wires of
        ' W2.
        File.WriteAllLines(csv, {"EPLAN connection list", "Cable;From;To",
            "=A1+QA001-W1;=A1+QA001-X1:1;=A1+QB01-X2:1",
            "=A1+QA001-W1;=A1+QA001-X1:2;=A1+QB01-X2:2",
            "=A1+QA001-W1;=A1+QA001-X1:3;=A1+QB01-X2:3",
            "=A1+QA001-W1 without terminals",
            "=A1+QB01-W2;=A1+QB01-X3:1;=A1+QA001-X4:1",
            "=A1+QB01-W2;=A1+QB01-X3:2;=A1+QA001-X4:2"})
        Click(p.Main.RibbonButton7)
        Dim f = OpenForm(Of DalroZo.PRJ_Import_EPLAN)()
        ' FileAnswer is taken by the next file dialog that appears, so it has to be set before the
        ' clicks that open one.
        FileAnswer = csv
        f.Button1.PerformClick()
        f.Button2.PerformClick()

        ' The 4-character cabinet =A1+QB01 is a cabinet, not an error.
        Assert.Equal({"=A1+QA001-W1|=A1+QA001|=A1+QA001|-X1|=A1+QB01|-X2|1", "=A1+QB01-W2|=A1+QB01|=A1+QB01|-X3|=A1+QA001|-X4|2"},
                     p.Sql("SELECT CAVO, QUADRO_RIFERIMENTO, DA_QUADRO, DA_MORSETTIERA, A_QUADRO, A_MORSETTIERA, LIVELLO_CAVO FROM TABELLA_CAVI ORDER BY ID"))
        ' Each cable has only its own wires: the table is emptied between cables.
        Assert.Equal({"=A1+QA001-W1|1|1", "=A1+QA001-W1|2|2", "=A1+QA001-W1|3|3", "=A1+QB01-W2|1|1", "=A1+QB01-W2|2|2"},
                     p.Sql("SELECT CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE FROM TABELLA_INTERCONNESSIONI ORDER BY ID"))
        Assert.Contains("LINE 6 NOT IMPORTED:" & vbTab & "=A1+QA001-W1 without terminals", f.TextBox3.Text)
        Assert.Contains("LINE 6 NOT IMPORTED", File.ReadAllText(Path.Combine(p.Folder, "Job (Eplan CAVI LOG).txt")))
        Assert.Contains(Messages, Function(m) m.Contains("Eplan data imported: 2 cables, 1 lines not imported"))

        ' A second import refuses both cables as existing and counts none.
        f.Button2.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Eplan data imported: 0 cables, 1 lines not imported"))
        ' Exactly one event matches a zero-cable import, so the first import's event, with 2
        ' cables, is not counted here.
        Assert.Single(p.Sql("SELECT EVENTO FROM TABELLA_EVENTI WHERE EVENTO LIKE 'IMPORT EPLAN % (0 cables,%'"))

        ' A new cable whose name holds _ is not taken for the existing cable it would match as a pattern.
        File.WriteAllLines(csv, {"EPLAN connection list", "Cable;From;To", "=A1+QA001-W_;=A1+QA001-X1:1;=A1+QB01-X2:1"})
        ' Only Button2 is clicked: the import reads the path chosen earlier, which now holds the
        ' rewritten file.
        f.Button2.PerformClick()
        Assert.Single(p.Sql("SELECT CAVO FROM TABELLA_CAVI WHERE CAVO = '=A1+QA001-W_'"))
    End Sub

    <Fact>
    Public Sub Split_project_by_reference_board_writes_two_jobs_each_with_its_own_cables()
        ' The project is named Plant, so the split files are Plant_(Split_1of2) and
        ' Plant_(Split_2of2) in its folder.
        Dim p As New Project("Plant")
        ' W4's board =A1+Q_01 holds an underscore, which as a LIKE pattern would also match
        ' =A1+QA001 and =A1+QB01; the split has to keep it to its own cable.
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, QUADRO_RIFERIMENTO) VALUES ('W1', '=A1+QA001'), ('W2', '=A1+QB01'), ('W3', '=A1+QB01'), ('W4', '=A1+Q_01')")
        Click(p.Main.RibbonButton89)
        Dim f = OpenForm(Of DalroZo.PRJ_Split_PROJECT)()
        ' ListBox1 lists each distinct reference board once, in the order asserted.
        Assert.Equal({"=A1+Q_01", "=A1+QA001", "=A1+QB01"}, f.ListBox1.Items.Cast(Of String))
        ' The user drags =A1+QB01 to "New Job 2/2".
        f.ListBox2.Items.Add("=A1+QB01")
        f.ListBox1.Items.Remove("=A1+QB01")
        ' Button1 runs the split: the boards left in ListBox1 go to job 1 and those in ListBox2 to
        ' job 2, as the two cable lists below show.
        f.Button1.PerformClick()

        Assert.Contains(Messages, Function(m) m.Contains("Splitter function successfully completed"))
        Assert.True(File.Exists(Path.Combine(p.Folder, "Plant_(Split_1of2).dan")))
        ' A board's name is matched exactly: the _ of =A1+Q_01 takes no other board's cables.
        Assert.Equal({"W1", "W4"}, Sql(Path.Combine(p.Folder, "Plant_(Split_1of2).accdb"), "SELECT CAVO FROM TABELLA_CAVI ORDER BY CAVO"))
        Assert.Equal({"W2", "W3"}, Sql(Path.Combine(p.Folder, "Plant_(Split_2of2).accdb"), "SELECT CAVO FROM TABELLA_CAVI ORDER BY CAVO"))
    End Sub

    <Fact>
    Public Sub Project_statistics_lists_the_recorded_statistics_and_decrypt_shows_them()
        Dim p As New Project()
        ' Closing a working window records its working time.
        Click(p.Main.RibbonButton7)
        OpenForm(Of DalroZo.PRJ_Import_EPLAN)().Button3.PerformClick()
        Click(p.Main.RibbonButton68)
        Dim f = OpenForm(Of DalroZo.BGA_Statistics)()
        ' The import window's closing left exactly one statistics row.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Dim cella = f.DataGridView1.Rows(0).Cells("STATISTICS_INFO")
        ' The stored text is encrypted, so before decryption the cell lacks the readable Working
        ' AREA label.
        Assert.DoesNotContain("Working AREA", CStr(cella.Value))
        ' Button1 decrypts the grid's rows, putting readable text naming the Import project area
        ' in the cell.
        f.Button1.PerformClick()
        Assert.Contains("| Working AREA: Import project | Working TIME minutes: ", CStr(cella.Value))
        ' Save keeps the stored text encrypted, and a decrypted row can still be deleted.
        f.Button2.PerformClick()
        Assert.DoesNotContain("Working AREA", p.Sql("SELECT STATISTICS_INFO FROM STATISTICS_USERS")(0))
        ' The row is decrypted again before removal, so the delete is made on a row whose shown
        ' text differs from the stored one.
        f.Button1.PerformClick()
        f.BindingSource1.RemoveCurrent()
        f.Button2.PerformClick()
        Assert.Empty(p.Sql("SELECT STATISTICS_INFO FROM STATISTICS_USERS"))
    End Sub

    <Fact>
    Public Sub Project_event_management_lists_the_events_and_saves_edits()
        Dim p As New Project()
        ' Together with the open made by File > New, the two clicks and the direct
        ' RegistrazioneEVENTO call give the four events asserted below.
        Click(p.Main.RibbonButton67)
        Click(p.Main.RibbonButton8)
        DalroZo.RegistrazioneEVENTO("Error: disk full")
        Click(p.Main.RibbonButton62)
        Dim f = OpenForm(Of DalroZo.TORMEDOR_Events)()
        Dim eventi = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("EVENTO").Value)).ToList()
        Assert.Equal({"OPEN Job", "CLOSE Job", "OPEN Job", "Error: disk full"}, eventi)

        ' The current row is expected to be the newest event, since the query reads back the row
        ' with the highest ID after Button3 saves.
        f.DataGridView1.CurrentRow.Cells("EVENTO").Value = "Error: disk full (cleaned)"
        f.Button3.PerformClick()
        Assert.Equal("Error: disk full (cleaned)", p.Sql("SELECT EVENTO FROM TABELLA_EVENTI ORDER BY ID DESC LIMIT 1")(0))
    End Sub

    <Fact>
    Public Sub Hardware_information_lists_the_computer_system_and_the_device_classes_with_their_properties()
        Dim p As New Project()
        Click(p.Main.RibbonButton72)
        Dim f = OpenForm(Of DalroZo.TORMEDOR_SystemINFO)()
        ' Button1 fills trvDevices: one root for this machine, with one child per class in the
        ' TORMEDOR_SystemDevices setting, its Win32_ prefix dropped.
        f.Button1.PerformClick()
        Dim computer = f.trvDevices.Nodes.Cast(Of TreeNode).Single()
        Assert.Equal(Environment.MachineName, computer.Text)
        Assert.Equal(DalroZo.My.MySettings.Default.TORMEDOR_SystemDevices.Select(Function(c) c.Replace("Win32_", "")),
                     computer.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Selecting a device of the second class fills lsvProperties, where NumberOfCores is
        ' expected.
        f.trvDevices.SelectedNode = computer.Nodes(1).Nodes(0)
        Assert.Contains(f.lsvProperties.Items.Cast(Of ListViewItem), Function(i) i.Text = "NumberOfCores")
    End Sub

End Class
