Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

''' <summary>The [Files] jobs: PDF reports of the cable table, QR codes, catalogue reports.</summary>
Public Class FilesTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        DalroZo.My.MySettings.Default.ProjectNAME = ""
    End Sub

    ''' <summary>The text strings drawn on the pages of a PDF (PDFsharp writes them as literal strings).</summary>
    Private Shared Function PdfText(file As String) As String
        Dim testo As New Text.StringBuilder
        Dim documento = PdfReader.Open(file, PdfDocumentOpenMode.Import)
        For Each pagina As PdfPage In documento.Pages
            For Each elemento In pagina.Contents.Elements
                Dim flusso = CType(elemento, PdfSharp.Pdf.Advanced.PdfReference).Value
                testo.Append(Text.Encoding.GetEncoding(1252).GetString(CType(flusso, PdfDictionary).Stream.UnfilteredValue))
            Next
        Next
        Return testo.ToString
    End Function

    <Fact>
    Public Sub Table_of_cables_and_Interconnection_list_PDFs_hold_the_rows()
        Dim p As New Project("Plant")
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, CODICE_CAVO, DA_QUADRO, A_QUADRO) VALUES ('W-101', 'FG7R', 'QE1', 'M12'), ('W-102', 'FROR', 'QE1', 'M13')")
        p.Sql("INSERT INTO TABELLA_INTERCONNESSIONI (CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE) VALUES ('W-101', 'X1:4', 'U1')")
        Dim tc = Path.Combine(p.Folder, "Plant_TC.pdf"), ti = Path.Combine(p.Folder, "Plant_TI.pdf")
        BGA_rep.REPORT_Cavi_evo.ReportPDF_TABLEOFCABLE(tc, True)
        BGA_rep.REPORT_Cavi_evo.ReportPDF_INTERCONNECTIONLIST(ti, False)
        Dim testo = PdfText(tc)
        For Each atteso In {"Table of cables - Plant", "W-101", "FG7R", "M12", "W-102", "M13"}
            Assert.Contains(atteso, testo)
        Next
        testo = PdfText(ti)
        For Each atteso In {"Interconnection list - Plant", "W-101", "X1:4", "U1"}
            Assert.Contains(atteso, testo)
        Next
    End Sub
End Class
