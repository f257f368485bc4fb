Imports System.Reflection
Imports C1.Win.C1TrueDBGrid

''' <summary>Project Management > Revision: the six title-block tables and the reference drawings.</summary>
Public Class RevisionsTests
    Implements IDisposable

    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    ''' <summary>Opens the item's window (the MDI child it shows).</summary>
    Private Function Apri(p As Project, item As String) As Form
        Click(p.Main.GetType().GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p.Main))
        Return p.Main.MdiChildren.Single()
    End Function

    Private Function Voce(f As Form, nome As String) As ToolStripItem
        Return CType(f.Controls.Find("BindingNavigator1", True)(0), BindingNavigator).Items(nome)
    End Function

    ''' <summary>The navigator's Add new, as a mouse click gives it: Click adds the row, MouseUp fills it.</summary>
    Private Sub Aggiungi(f As Form)
        Dim add = Voce(f, "BindingNavigatorAddNewItem")
        add.PerformClick()
        GetType(ToolStripItem).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(add, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Application.DoEvents()
    End Sub

    <Theory>
    <InlineData("RibbonButton28", "CARTIGLIO_TABELLA_CAVI", "REV_tc", "ToolStripStatusLabel6")>
    <InlineData("RibbonButton29", "CARTIGLIO_TABELLA_INTERCONNESSIONI", "REV_ti", "ToolStripStatusLabel8")>
    <InlineData("RibbonButton30", "CARTIGLIO_TABELLA_PASSERELLE", "REV_tp", "ToolStripStatusLabel10")>
    <InlineData("RibbonButton31", "CARTIGLIO_TABELLA_TUBI", "REV_tt", "ToolStripStatusLabel12")>
    <InlineData("RibbonButton32", "CARTIGLIO_TABELLA_INSTALLAZIONE_CAVI", Nothing, Nothing)>
    <InlineData("RibbonButton33", "CARTIGLIO_TABELLA_BOBINE", "REV_rm", Nothing)>
    Public Sub Revision_form_adds_edits_deletes_saves_duplicates_and_publishes_the_last_revision(item As String, table As String, setting As String, label As String)
        Dim p As New Project()
        Settings.Project_Info_CUSTOMER = "ACME"
        Settings.Project_Info_JOB = "J-42"
        Dim f = Apri(p, item)
        Dim grid = CType(f.Controls.Find("C1TrueDBGrid1", True)(0), C1TrueDBGrid)

        ' Column Filter's first click shows every column's filter dropdown, the second hides them all.
        Campo(Of ToolStripItem)(f, "ColumnFilterToolStripMenuItem").PerformClick()
        Assert.True(grid.Columns.Cast(Of C1DataColumn).All(Function(c) c.FilterDropdown))
        Campo(Of ToolStripItem)(f, "ColumnFilterToolStripMenuItem").PerformClick()
        Assert.False(grid.Columns.Cast(Of C1DataColumn).Any(Function(c) c.FilterDropdown))

        ' Add a revision: it takes the Project information values; Save writes it.
        Aggiungi(f)
        grid.Columns("REVISIONE").Value = "A"
        Voce(f, "SaveDBbutton").PerformClick()
        Assert.Equal({"A|Rev.Description|ACME|J-42|" & Date.Today.ToString("yyyy-MM-dd")}, p.Sql("SELECT REVISIONE, DESCRIZIONE, CLIENTE_1, CODICE_CLIENTE, date(DATA) FROM " & table))

        ' Duplicate Rev. copies it as "XX" dated today; an edit of the copy and the delete of "A" are saved.
        Answer = DialogResult.Yes
        Voce(f, "ToolStripButton4").PerformClick()
        Assert.Equal({"A", "XX|" & Date.Today.ToString("yyyy-MM-dd")}, p.Sql("SELECT REVISIONE, date(DATA) FROM " & table & " ORDER BY ID").Select(Function(r) If(r.StartsWith("A|"), "A", r)))
        grid.MoveLast()
        grid.Columns("DESCRIZIONE").Value = "Second issue"
        grid.MoveFirst()
        Voce(f, "BindingNavigatorDeleteItem").PerformClick()
        Voce(f, "SaveDBbutton").PerformClick()
        Assert.Equal({"XX|Second issue|ACME"}, p.Sql("SELECT REVISIONE, DESCRIZIONE, CLIENTE_1 FROM " & table))

        ' View All offers to save an unsaved edit before it reloads.
        grid.Columns("DESCRIZIONE").Value = "Third issue"
        Campo(Of ToolStripItem)(f, "ViewAllToolStripMenuItem").PerformClick()
        Assert.Equal({"XX|Third issue"}, p.Sql("SELECT REVISIONE, DESCRIZIONE FROM " & table))
        CopiaCellaVuota(f, grid)

        ' Closing publishes the last revision.
        Voce(f, "ToolStripButton1").PerformClick()
        Assert.Empty(p.Main.MdiChildren)
        If setting IsNot Nothing Then Assert.Equal("XX", Settings(setting))
        If label IsNot Nothing Then Assert.Equal("XX", p.Main.StatusStrip.Items(label).Text)

        ' With no rows, closing clears them.
        f = Apri(p, item)
        Voce(f, "BindingNavigatorDeleteItem").PerformClick()
        Voce(f, "ToolStripButton1").PerformClick()
        Assert.Empty(p.Sql("SELECT REVISIONE FROM " & table))
        If setting IsNot Nothing Then Assert.True(String.IsNullOrEmpty(Settings(setting)))
        If label IsNot Nothing Then Assert.Equal("**", p.Main.StatusStrip.Items(label).Text)
        Assert.Equal({"Do you want duplicate current Revision ?", "Duplicate revision successfully ... ", "The database has been modified, do you want to save it ? ", "The database has been modified, do you want to save it ? "}, Messages.Select(Function(m) m.Substring(m.IndexOf(": ") + 2)))
    End Sub

    <Fact>
    Public Sub Reference_drawings_typed_and_pasted_rows_are_saved_and_shown_again()
        Dim p As New Project()
        p.Sql("INSERT INTO REFERENCE_DRAWINGS (DRAWING_NUMBER, DRAWING_TITLE) VALUES ('D-000', 'Plot plan')")
        Dim f = CType(Apri(p, "RibbonButton34"), DalroZo.PRJ_ReferenceDRAWINGS)
        Dim grid = f.DataGridView1

        ' Typed: Add new, then the cells.
        f.BindingNavigatorAddNewItem.PerformClick()
        grid.CurrentCell = grid(0, 1)
        grid.BeginEdit(True)
        grid.EditingControl.Text = "D-050"
        grid.EndEdit()

        ' Pasted: Step 1 twice, then Step 3 with two Excel lines; they fill the inserted rows.
        f.Button2.PerformClick()
        f.Button2.PerformClick()
        Application.DoEvents()
        Clipboard.SetText("D-101" & vbTab & "Single line" & vbTab & "Note 1" & vbTab & "A" & vbCrLf & "D-102" & vbTab & "Layout" & vbTab & "Note 2" & vbTab & "B" & vbCrLf)
        f.Button1.PerformClick()

        f.Button3.PerformClick()
        Dim atteso = {"D-000|Plot plan||", "D-050|||", "D-101|Single line|Note 1|A", "D-102|Layout|Note 2|B"}
        Assert.Equal(atteso, p.Sql("SELECT DRAWING_NUMBER, DRAWING_TITLE, DRAWING_NOTE, DRAWING_REV FROM REFERENCE_DRAWINGS ORDER BY DRAWING_ID"))

        f = CType(Apri(p, "RibbonButton34"), DalroZo.PRJ_ReferenceDRAWINGS)
        Assert.Equal(atteso, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value & ""))))
        Assert.Empty(Messages)
    End Sub

End Class
