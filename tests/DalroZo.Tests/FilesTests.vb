Imports Mono.Data.Sqlite
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

''' <summary>The [Files] jobs: PDF reports of the cable table, QR codes, catalogue reports.</summary>
Public Class FilesTests
    Implements IDisposable

    ''' <summary>
    ''' Runs after each test. Closing the forms and clearing ProjectNAME stops a project left open
    ''' by one test from reaching the next, because MySettings.Default is shared by all tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        DalroZo.My.MySettings.Default.ProjectNAME = ""
    End Sub

    ''' <summary>The text strings drawn on the pages of a PDF (PDFsharp writes them as literal strings).</summary>
    Private Shared Function PdfText(file As String) As String
        ' Builds one string from every page's content streams. Each stream is read unfiltered, so
        ' a compressed stream comes back decompressed, and is then decoded as Windows-1252, so the
        ' asserts search the drawn literal strings as text.
        Dim testo As New Text.StringBuilder
        Dim documento = PdfReader.Open(file, PdfDocumentOpenMode.Import)
        For Each pagina As PdfPage In documento.Pages
            For Each elemento In pagina.Contents.Elements
                ' The cast expects each Contents element to be an indirect reference; an element
                ' of any other kind fails the cast.
                Dim flusso = CType(elemento, PdfSharp.Pdf.Advanced.PdfReference).Value
                testo.Append(Text.Encoding.GetEncoding(1252).GetString(CType(flusso, PdfDictionary).Stream.UnfilteredValue))
            Next
        Next
        Return testo.ToString
    End Function

    <Fact>
    Public Sub Table_of_cables_Interconnection_list_and_both_PDFs_hold_the_rows()
        Dim p As New Project("Plant")
        p.Sql("INSERT INTO TABELLA_CAVI (CAVO, CODICE_CAVO, DA_QUADRO, A_QUADRO) VALUES ('W-101', 'FG7R', 'QE1', 'M12'), ('W-102', 'FROR', 'QE1', 'M13')")
        p.Sql("INSERT INTO TABELLA_INTERCONNESSIONI (CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE) VALUES ('W-101', 'X1:4', 'U1')")
        ' Both paths come from the project name plus the suffixes _TC and _TI. The two buttons
        ' below are expected to write their reports under these names in the project folder.
        Dim tc = Path.Combine(p.Folder, "Plant_TC.pdf"), ti = Path.Combine(p.Folder, "Plant_TI.pdf")
        Click(p.Main.RibbonButton37)
        Click(p.Main.RibbonButton38)
        Dim testo = PdfText(tc)
        For Each atteso In {"Table of cables - Plant", "W-101", "FG7R", "M12", "W-102", "M13"}
            Assert.Contains(atteso, testo)
        Next
        testo = PdfText(ti)
        For Each atteso In {"Interconnection list - Plant", "W-101", "X1:4", "U1"}
            Assert.Contains(atteso, testo)
        Next
        ' This button writes one combined file, Plant_TCI.pdf. Its asserts mix rows of the cable
        ' table (W-102, M13) with the interconnection row (X1:4).
        Click(p.Main.RibbonButton48)
        testo = PdfText(Path.Combine(p.Folder, "Plant_TCI.pdf"))
        For Each atteso In {"Cable & Interconnection list", "W-101", "X1:4", "W-102", "M13"}
            Assert.Contains(atteso, testo)
        Next
    End Sub
    <Fact>
    Public Sub QR_Code_shows_the_code_of_the_text_it_is_given()
        Ui.Start()
        DalroZo.My.MySettings.Default.BGA_QR_Code = "W-101"
        Dim f = DalroZo.My.MyProject.Forms.PRJ_QR_Code
        f.Show()
        Dim lettore As New ZXing.BarcodeReader
        ' Decode returns Nothing when it finds no code in the image; the ?. turns that into a
        ' plain value mismatch instead of a NullReferenceException.
        Assert.Equal("W-101", lettore.Decode(CType(f.C1BarCode1.Image, Drawing.Bitmap))?.Text)
        ' Editing the text box must regenerate the image. The second decode shows that the code
        ' follows the box text, not only the BGA_QR_Code setting read when the form opened.
        f.TextBox1.Text = "W-102 QE1 > M13"
        Assert.Equal("W-102 QE1 > M13", lettore.Decode(CType(f.C1BarCode1.Image, Drawing.Bitmap))?.Text)
    End Sub

    <Fact>
    Public Sub Catalogue_report_shows_the_catalogue_rows()
        Ui.Start()
        ' Under dotnet test Application.StartupPath is the test host's folder (Mono takes it from the command
        ' line), not the program's: the report placeholder the form looks for is put there for the test.
        Dim rpt = Path.Combine(Application.StartupPath, "Anag_REPORT_CAVI.rpt"), messo = Not File.Exists(rpt)
        ' messo records whether the test placed the copy, so the Finally block deletes only a file
        ' the test created.
        If messo Then File.Copy(Path.Combine(ExeDir(), "Anag_REPORT_CAVI.rpt"), rpt)
        ' The catalogue row is written straight into the SQLite file next to the program, so the
        ' report has a known row to show.
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(ExeDir(), "PELRERIO_ANAGRAFICA.accdb")),
              cmd As New SqliteCommand("INSERT INTO ANAGRAFICA_CAVI (GRUPPO_CAVO, CODICE_CAVO) VALUES ('TEST', 'FG7R-4X2.5')", conn)
            conn.Open()
            cmd.ExecuteNonQuery()
            Try
                Dim catalogo = DalroZo.My.MyProject.Forms.Anag_CAVIevo
                catalogo.Show()
                catalogo.ToolStripButton3.PerformClick()
                ' WaitFor polls until the report form is open, because it may appear after
                ' PerformClick has returned.
                Assert.True(WaitFor(Function() OpenForm(Of DalroZo.Anag_REPORT)() IsNot Nothing))
                Dim griglia = OpenForm(Of DalroZo.Anag_REPORT)().CrystalReportViewer1.Controls.OfType(Of DataGridView)().First()
                Assert.Contains(griglia.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("CODICE_CAVO").Value) = "FG7R-4X2.5")
            Finally
                ' Runs even when an assert fails, so the shared catalogue file goes back to its
                ' rows before the test. It removes every TEST-group row, not just the one
                ' inserted.
                cmd.CommandText = "DELETE FROM ANAGRAFICA_CAVI WHERE GRUPPO_CAVO = 'TEST'"
                cmd.ExecuteNonQuery()
                If messo Then File.Delete(rpt)
            End Try
        End Using
        ' Checked last: no message was shown while opening the catalogue and its report.
        Assert.Empty(Messages)
    End Sub
End Class
