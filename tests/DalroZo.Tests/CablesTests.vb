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

    <Fact>
    Public Sub Opens_with_the_cables_and_the_interconnections_of_the_current_cable()
        Dim p As New Project()
        Dim f = Open(p)
        WaitFor(Function() False, 1500)
        Console.WriteLine("BOUNDS " & f.Bounds.ToString & " vis " & f.Visible & " client " & p.Main.ClientSize.ToString & " grid " & f.C1TrueDBGrid1.Bounds.ToString & " split " & f.C1SplitContainer1.Bounds.ToString)
        Process.Start("import", "-window root /tmp/i11/open.png").WaitForExit()
        Assert.Empty(Messages)
        Assert.Equal({"Q1-W1001", "Q1-W1002"}, Values(f.C1TrueDBGrid1, "CAVO"))
        Assert.Equal({"1", "2"}, Values(f.C1TrueDBGrid2, "PARTENZA_CONNESSIONE"))
        Assert.Equal("Q1-W1001", f.RibbonButton4.Text)
    End Sub

End Class
