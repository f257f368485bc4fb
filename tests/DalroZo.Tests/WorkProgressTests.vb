Imports System.Reflection
Imports DalroZo

''' <summary>Work progress of cables and trays (PRJ_Work_PROGRESSevo, PRJ_Work_PROGRESS_PERCORSIevo), its reports and the summaries.</summary>
Public Class WorkProgressTests
    Implements IDisposable

    Private ReadOnly Settings As DalroZo.My.MySettings = DalroZo.My.MySettings.Default

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.No
        CloseAll()
        Settings.ProjectNAME = ""
    End Sub

    ''' <summary>A project with two cables in the chapters (C1, C2), one outside them and one bridge, and a tray.</summary>
    Private Function Cantiere() As Project
        Dim p As New Project("Site")
        p.Sql("INSERT INTO CAPITOLI_TABELLA_CAVI (CAPITOLO, QUADRO) VALUES (1, 'Q1')")
        p.Sql("INSERT INTO TABELLA_CAVI (REVISIONE_CAVO, CAVO, CODICE_CAVO, QUADRO_RIFERIMENTO, DA_QUADRO, A_QUADRO, LUNGHEZZA_TOTALE, LIVELLO_CAVO) VALUES " &
              "('A', 'C2', 'FG7', 'Q1', 'Q1', 'M1', 20, '1'), ('A', 'C1', 'FG7', 'Q1', 'Q1', 'M2', 10, '1'), ('A', 'C3', 'FG7', 'Q9', 'Q9', 'M1', 5, '1'), ('A', 'BRIDGE-C4', 'FG7', 'Q1', 'Q1', 'Q1', 1, '1')")
        p.Sql("INSERT INTO TABELLA_PERCORSI (REVISIONE_PERCORSO, PERCORSO, CODICE_PERCORSO, LUNGHEZZA_PERCORSO) VALUES ('A', 'T-0001-A', 'P100', 12)")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (REVISIONE_RIEMPIMENTO, CAVO, PERCORSO) VALUES ('A', 'C1', 'T-0001-A')")
        Return p
    End Function

    Private Function ApriCavi(p As Project) As PRJ_Work_PROGRESSevo
        Click(p.Main.RibbonButton20)
        WaitFor(Function() OpenForm(Of PRJ_Work_PROGRESSevo)() IsNot Nothing)
        Return OpenForm(Of PRJ_Work_PROGRESSevo)()
    End Function

    Private Shared Function Colonna(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, campo As String) As List(Of String)
        Return Enumerable.Range(0, grid.Splits(0).Rows.Count - If(grid.AllowAddNew, 1, 0)).Select(Function(i) grid(i, campo).ToString()).ToList()
    End Function

    ''' <summary>Types a value into a cell as the user does (the grid raises its update events).</summary>
    Private Shared Sub Scrivi(grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, riga As Integer, campo As String, testo As String)
        grid.Row = riga
        grid.Col = Enumerable.Range(0, grid.Columns.Count).First(Function(i) grid.Columns(i).DataField = campo)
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

        Scrivi(wp.C1TrueDBGrid1, 1, "NOTE_CAVO", "pulled on Monday")
        Assert.True(wp.ToolStripButton1.Enabled)
        wp.ToolStripButton1.PerformClick()
        Assert.Equal({"pulled on Monday"}, p.Sql("SELECT NOTE_CAVO FROM TABELLA_CAVI WHERE CAVO = 'C2'"))
        Assert.False(wp.ToolStripButton1.Enabled)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Work_Progress_Info_Data_items_fill_every_listed_cable()
        Dim p = Cantiere()
        p.Sql("INSERT INTO ANAGRAFICA_CAVI (CODICE_CAVO, WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO) VALUES ('FG7', 'Power', 'LV', 'G1', '3')")
        Dim wp = ApriCavi(p)
        Answer = DialogResult.Yes
        Dim voci = {wp.InsertCableListNToolStripMenuItem, wp.InsertSystemsDataToolStripMenuItem, wp.InsertMacroAreaToolStripMenuItem,
                    wp.InsertPlantUnitToolStripMenuItem, wp.InsertPlantUnitsNameToolStripMenuItem, wp.InsertFloorLevelToolStripMenuItem}
        For i = 0 To voci.Length - 1
            Rispondi("V" & i)
            voci(i).PerformClick()
        Next
        wp.InsertDataFromSystemDBToolStripMenuItem.PerformClick()
        wp.ToolStripButton1.PerformClick()

        Assert.Equal({"C1|V0|V1|V2|V3|V4|V5|Power|LV|G1|3", "C2|V0|V1|V2|V3|V4|V5|Power|LV|G1|3", "C3||||||||||"},
                     p.Sql("SELECT CAVO, WP_NOME_DOC_TABELLA_CAVI, WP_TIPO_IMPIANTO, WP_MACRO_AREA, WP_AREA_IMPIANTO, WP_AREA_IMPIANTO_DESCRIZIONE, WP_LIVELLO_PIANO, " &
                           "WP_TIPO_CAVO, WP_TIPOLOGIA_CAVO, WP_GRUPPO_PER_SEZIONE, WP_FILI_CAVO FROM TABELLA_CAVI WHERE CAVO LIKE 'C%' ORDER BY CAVO"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("error"))
    End Sub

End Class
