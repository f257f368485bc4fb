''' <summary>MDIParent1's own jobs: the current project, the JOB database tools, windows and the Info tab.</summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    <Fact>
    Public Sub New_Close_Open_and_Last_editing_project()
        Dim p As New Project("Plant")
        Assert.True(File.Exists(p.Dan))
        ' Counts the "CREATE TABLE " occurrences in project.sql (split pieces minus one). That
        ' count must equal the new database's tables, leaving out SQLite's own sqlite_ tables.
        Dim tables = File.ReadAllText(Path.Combine(ExeDir(), "project.sql")).Split({"CREATE TABLE "}, StringSplitOptions.None).Length - 1
        Assert.Equal(tables.ToString, p.Sql("SELECT count(*) FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'")(0))
        Assert.Equal(Settings.BGA_PRJ_strConn, Settings.TORMEDOR_PRJ_strConn)
        Assert.Contains(p.Folder, Settings.BGA_PRJ_strConn)
        Assert.Contains("OPEN Plant", p.Sql("SELECT EVENTO FROM TABELLA_EVENTI"))

        ' Closing the project clears both the project name and its connection string.
        Click(p.Main.RibbonButton67)
        Assert.Equal("", Settings.ProjectNAME)
        Assert.Equal("", Settings.BGA_PRJ_strConn)

        ' The revision is inserted while the project is closed, so opening it must read the
        ' revision: REV_tc becomes A.
        p.Sql("INSERT INTO CARTIGLIO_TABELLA_CAVI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        ' FileAnswer is the file the open dialog answers with.
        FileAnswer = p.Dan
        Click(p.Main.RibbonButton2)
        Assert.Equal("Plant", Settings.ProjectNAME)
        Assert.Equal("A", Settings.REV_tc)
        Assert.Equal("A", p.Main.ToolStripStatusLabel6.Text)
        Assert.Equal("**", p.Main.ToolStripStatusLabel8.Text)

        ' Exit, then the next start (Reload reads the settings as a restart does) reopens the project.
        Click(p.Main.RibbonButton9)
        ' Reload reads the settings again as a new start would; the new main window then shows the
        ' last project on RibbonButton63.
        Settings.Reload()
        Dim main = DalroZo.My.MyProject.Forms.MDIParent1
        main.Show()
        Assert.Equal("Plant", main.RibbonButton63.Text)
        Click(main.RibbonButton8)
        Assert.Equal("Plant", Settings.ProjectNAME)
        ' The recent-projects list holds this project's folder exactly once.
        Assert.Single(Settings.Recent_PROJECTS.Cast(Of String), Function(r) r.Contains(p.Folder))
    End Sub

    <Fact>
    Public Sub Open_with_no_project_chosen_changes_nothing()
        Dim p As New Project()
        Dim conn = Settings.BGA_PRJ_strConn
        ' Nothing answers the open dialog with no file. The project stays "Job" and the connection
        ' string is unchanged.
        FileAnswer = Nothing
        Click(p.Main.RibbonButton2)
        Assert.Equal("Job", Settings.ProjectNAME)
        Assert.Equal(conn, Settings.BGA_PRJ_strConn)
    End Sub

    <Fact>
    Public Sub Compact_and_Check_JOB_database_need_a_project_and_report_success()
        Dim p As New Project()
        ' With the project closed, Compact refuses with "Select a project to continue".
        Click(p.Main.RibbonButton67)
        Click(p.Main.RibbonButton5)
        Assert.Contains(Messages, Function(m) m.Contains("Select a project to continue"))

        ' Reopens the project and adds a row. After compaction the row must still be there.
        Click(p.Main.RibbonButton8)
        p.Sql("INSERT INTO TABELLA_PLANT_UNIT (REVISIONE_PU, PU) VALUES ('A', 'U1')")
        Click(p.Main.RibbonButton5)
        Assert.Contains(Messages, Function(m) m.Contains("Database Successfully Compacted"))
        Assert.Equal({"U1"}, p.Sql("SELECT PU FROM TABELLA_PLANT_UNIT"))

        Click(p.Main.RibbonButton46)
        Assert.Contains(Messages, Function(m) m.Contains("JOB database checked"))
    End Sub

    <Fact>
    Public Sub Project_information_stores_the_values_the_revisions_take()
        Dim p As New Project()
        ' The timer fills the information form once it is open and confirms it with OK.
        Dim fill As New Timer With {.Interval = 100}
        AddHandler fill.Tick, Sub()
                                  Dim info = OpenForm(Of DalroZo.PRJ_Project_INFO)()
                                  If info Is Nothing Then Exit Sub
                                  fill.Stop()
                                  info.Campi("CUSTOMER").Text = "ACME"
                                  info.Campi("JOB").Text = "J-42"
                                  info.OK.PerformClick()
                              End Sub
        fill.Start()
        Click(p.Main.RibbonButton16)
        Assert.Equal("ACME", Settings.Project_Info_CUSTOMER)
        Assert.Equal("J-42", Settings.Project_Info_JOB)
    End Sub

    <Fact>
    Public Sub Window_layout_status_bar_minimise_ribbon_and_exit()
        Dim p As New Project()
        ' Two MDI children give the layout buttons something to arrange. Button 77 lines up their
        ' tops, 78 their left edges, and 79 closes them all.
        Dim a As New Form With {.MdiParent = p.Main}, b As New Form With {.MdiParent = p.Main}
        a.Show()
        b.Show()
        Click(p.Main.RibbonButton77)
        Assert.Equal(a.Top, b.Top)
        Click(p.Main.RibbonButton78)
        Assert.Equal(a.Left, b.Left)
        Click(p.Main.RibbonButton79)
        Assert.Empty(p.Main.MdiChildren)

        Click(p.Main.RibbonCheckBox4)
        Assert.False(p.Main.StatusStrip.Visible)
        Click(p.Main.RibbonCheckBox5)
        Assert.True(p.Main.C1Ribbon1.Minimized)
        ' Line index 5 of Pelrerio.cfg holds the ribbon's minimised state. The second click puts
        ' the ribbon back.
        Assert.Equal("True", File.ReadAllLines(Path.Combine(ExeDir(), "Pelrerio.cfg"))(5))
        Click(p.Main.RibbonCheckBox5)

        ' Reads RibbonItem's non-public Tool field through reflection to check that the Exit item
        ' is drawn at least 32 pixels each way.
        Dim tool = CType(GetType(C1.Win.C1Ribbon.RibbonItem).GetField("Tool", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p.Main.RibbonButton9), ToolStripItem)
        Assert.True(tool.Height >= 32 AndAlso tool.Width >= 32)
        Click(p.Main.RibbonButton9)
        Assert.True(p.Main.IsDisposed)
        Assert.Equal("", Settings.ProjectNAME)

        ' The network flag is set only while the main window opens, then reset so other tests do
        ' not see it. The status label keeps the text it got at opening.
        Settings.ProjectNAME_NETWORK_VERSION = True
        Dim main = DalroZo.My.MyProject.Forms.MDIParent1
        main.Show()
        Settings.ProjectNAME_NETWORK_VERSION = False
        Assert.Equal("(Network version)", main.ToolStripStatusLabel17.Text)
        Click(main.RibbonButton8)
        Assert.Equal("DalroZo - Job", main.Text)
    End Sub

    <Fact>
    Public Sub Info_tab_About_Contractual_document_Activation_CODE_and_Resolution_screen()
        Dim p As New Project()
        Click(p.Main.RibbonButton55)
        Dim info = DalroZo.My.MyProject.Application.Info
        ' The About message begins with the product name and the running version.
        Assert.Contains(Messages, Function(m) m.StartsWith("About DalroZo: " & info.ProductName & vbCrLf & "Version " & info.Version.ToString))
        Click(p.Main.RibbonButton18)
        Assert.Contains(Messages, Function(m) m.Contains("Resolution screen: " & Screen.PrimaryScreen.Bounds.Width & " x "))
        Click(p.Main.RibbonButton60)
        Dim eula = Application.OpenForms.Cast(Of Form).First(Function(f) f.Text = "Contractual document")
        Assert.Contains("license agreement of DalroZo", eula.Controls.OfType(Of RichTextBox).Single().Text)
        Click(p.Main.RibbonButton54)
        Assert.NotNull(OpenForm(Of DalroZo.BGA_ActivationCODE)())
        Click(p.Main.RibbonButton6)
        Assert.Contains(Messages, Function(m) m.Contains("not part of this version"))
    End Sub

    <Fact>
    Public Sub Cable_item_asks_for_the_revisions_and_then_opens_the_cable_table()
        Dim p As New Project()
        Click(p.Main.RibbonButton3)
        Assert.Contains(Messages, Function(m) m.Contains("Insert rev. cable to continue"))
        p.Sql("INSERT INTO CARTIGLIO_TABELLA_CAVI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        p.Main.ApriProgetto(p.Dan)
        Click(p.Main.RibbonButton3)
        Assert.Contains(Messages, Function(m) m.Contains("Insert rev. interconnection to continue"))
        Assert.Empty(p.Main.MdiChildren)

        p.Sql("INSERT INTO CARTIGLIO_TABELLA_INTERCONNESSIONI (REVISIONE, DESCRIZIONE, DATA) VALUES ('A', 'first issue', '2026-01-01')")
        p.Main.ApriProgetto(p.Dan)
        Click(p.Main.RibbonButton3)
        Assert.True(WaitFor(Function() OpenForm(Of DalroZo.PRJ_Tabella_CAVIevo)() IsNot Nothing))
        Assert.False(p.Main.Label1.Visible)
    End Sub

    <Fact>
    Public Sub CEvo_Config_items_store_their_choice_and_the_next_start_shows_it()
        Dim p As New Project()
        Dim cfg = Path.Combine(ExeDir(), "Pelrerio.cfg")
        ' grid is the opposite of the current check state, which the click produces. It is stored
        ' as "True" or "False" in the settings and on line index 2 of Pelrerio.cfg.
        Dim grid = Not p.Main.RibbonCheckBox1.Checked
        Click(p.Main.RibbonCheckBox1)
        Assert.Equal(grid.ToString, Settings.BGA_CableGridColorView)
        Assert.Equal(grid.ToString, File.ReadAllLines(cfg)(2))
        ' The grid selection mode goes to the settings and to line index 1 of the cfg file.
        p.Main.RibbonComboBox2.SelectedIndex = 1
        Assert.Equal(p.Main.RibbonComboBox2.Text, Settings.BGA_GridSelectionMode)
        Assert.Equal(Settings.BGA_GridSelectionMode, File.ReadAllLines(cfg)(1))
        Dim modo = Settings.BGA_GridSelectionMode

        ' After exiting, a new main window must show both saved choices again.
        Click(p.Main.RibbonButton9)
        Dim main = DalroZo.My.MyProject.Forms.MDIParent1
        main.Show()
        Assert.Equal(grid, main.RibbonCheckBox1.Checked)
        Assert.Equal(modo, main.RibbonComboBox2.Text)
    End Sub

End Class
