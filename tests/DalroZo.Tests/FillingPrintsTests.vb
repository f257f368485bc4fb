''' <summary>Project Prints: the cable tray and conduit filling lists (through BGA_rep's PDF table writer).</summary>
Public Class FillingPrintsTests
    Implements IDisposable

    ''' <summary>
    ''' Answer is set back to OK so that a Yes set by one test does not answer another test's
    ''' prompt.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.OK
        CloseAll()
        DalroZo.My.MySettings.Default.ProjectNAME = ""
    End Sub

    <Fact>
    Public Sub Cable_tray_and_conduit_filling_lists_write_their_PDFs()
        Dim p As New Project("Plant")
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, DIAMETRO_CAVO) VALUES ('W1', 10), ('W2', 15)")
        ' T001 has type P and C001 type T. Their RIEMPIMENTO_PERCORSO values (25 and 14.15) are
        ' stored fills that the lists are expected to print as they are.
        p.Sql("INSERT INTO TABELLA_PERCORSI (PERCORSO, CODICE_PERCORSO, DIMENSIONE_PERCORSO, TIPO_PERCORSO, RIEMPIMENTO_PERCORSO) VALUES ('T001', 'CT100', 100, 'P', 25), ('C001', 'TB40', 40, 'T', 14.15)")
        p.Sql("INSERT INTO TABELLA_RIEMPIMENTI (CAVO, PERCORSO) VALUES ('W1', 'T001'), ('W2', 'T001'), ('W1', 'C001')")
        Click(p.Main.RibbonButton39)
        Click(p.Main.RibbonButton40)
        ' The PDF writer leaves its streams uncompressed: the strings drawn are in the file as they are.
        Dim passerelle = File.ReadAllText(Path.Combine(p.Folder, "Plant_TP.pdf"), Text.Encoding.GetEncoding(1252))
        For Each atteso In {"Cable tray filling list - Plant", "T001", "CT100", "25", "W1", "W2"}
            Assert.Contains(atteso, passerelle)
        Next
        ' The tray list takes only type P rows, so the conduit C001 must not appear in it.
        Assert.DoesNotContain("C001", passerelle)
        Dim tubi = File.ReadAllText(Path.Combine(p.Folder, "Plant_TT.pdf"), Text.Encoding.GetEncoding(1252))
        For Each atteso In {"Conduit filling list - Plant", "C001", "TB40", "14.15", "W1"}
            Assert.Contains(atteso, tubi)
        Next
        ' Each of the two lists reports its own success, so exactly two such messages are
        ' expected.
        Assert.Equal(2, Messages.Where(Function(m) m.Contains("successfully completed")).Count)
    End Sub

End Class
