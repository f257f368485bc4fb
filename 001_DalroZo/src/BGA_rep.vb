Imports System.Data.OleDb
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

' The program's PDF reports of the project tables ("Export PDF Suppliers" of the cable table), written
' through PDFsharp: a title, the project and date, then the rows in a ruled table on A4 landscape pages.
Namespace Global.BGA_rep

    ''' <summary>The reports of the cable table: table of cables and interconnection list.</summary>
    Public Module REPORT_Cavi_evo

        ''' <summary>Writes the project's cables (TABELLA_CAVI) to File_PDF; Visualizza opens it when written.</summary>
        Public Sub ReportPDF_TABLEOFCABLE(ByVal File_PDF As String, ByVal Visualizza As Boolean)
            Dim SQL_Query As String = "SELECT REVISIONE_CAVO AS [REV], CAVO AS [CABLE], CODICE_CAVO AS [CODE], SEZIONE_CAVO AS [SECTION], " &
                "TIPO_CAVO AS [TYPE], DIAMETRO_CAVO AS [DIAMETER], QUADRO_RIFERIMENTO AS [REF BOARD], DA_QUADRO AS [FROM], " &
                "DA_MORSETTIERA AS [FROM TERMINAL], A_QUADRO AS [TO], A_MORSETTIERA AS [TO TERMINAL], LIVELLO_CAVO AS [LEVEL], " &
                "LUNGHEZZA_TOTALE AS [LENGTH], NOTE_CAVO AS [NOTE] FROM TABELLA_CAVI ORDER BY CAVO"
            Call MakeREPORT.Report_PDF(File_PDF, "Table of cables", SQL_Query, Visualizza)
        End Sub

        ''' <summary>Writes the project's interconnections (TABELLA_INTERCONNESSIONI) to File_PDF.</summary>
        Public Sub ReportPDF_INTERCONNECTIONLIST(ByVal File_PDF As String, ByVal Visualizza As Boolean)
            Dim SQL_Query As String = "SELECT REVISIONE_CONNESSIONE AS [REV], CAVO AS [CABLE], PARTENZA_CONNESSIONE AS [FROM], " &
                "ARRIVO_CONNESSIONE AS [TO], NOTE_CONNESSIONE AS [NOTE] FROM TABELLA_INTERCONNESSIONI ORDER BY CAVO, ID"
            Call MakeREPORT.Report_PDF(File_PDF, "Interconnection list", SQL_Query, Visualizza)
        End Sub

    End Module

    ''' <summary>The PDF table writer the reports share.</summary>
    Public Module MakeREPORT

        Private Const Margine As Double = 30
        Private Const Altezza_Riga As Double = 12

        ''' <summary>Reads SQL_Query from the open project and writes its rows as a PDF table.</summary>
        Public Sub Report_PDF(ByVal File_PDF As String, ByVal Titolo As String, ByVal SQL_Query As String, ByVal Visualizza As Boolean)
            Dim dati As New DataSet
            Dim connessione As New OleDbConnection(DalroZo.My.Settings.BGA_PRJ_strConn)
            Try
                Dim adattatore As New OleDbDataAdapter(SQL_Query, connessione)
                adattatore.Fill(dati, "REPORT")
            Finally
                connessione.Close()
            End Try
            Call Scrivi_PDF(File_PDF, Titolo & " - " & DalroZo.My.Settings.ProjectNAME, dati.Tables("REPORT"))
            Call DalroZo.TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("PDF report: " & File_PDF)
            If Visualizza Then
                Try
                    Process.Start(File_PDF)
                Catch ex As Exception
                    ' No PDF viewer on this machine: the file is written all the same.
                    MsgBox("PDF file created: " & File_PDF, MsgBoxStyle.Information, "Pelrerio Info")
                End Try
            End If
        End Sub

        ''' <summary>Title and date on each page, the column names, then the rows; the column widths follow
        ''' the longest text of each column, scaled to the page width.</summary>
        Public Sub Scrivi_PDF(ByVal File_PDF As String, ByVal Titolo As String, ByVal Tabella As DataTable)
            ' PDFsharp takes one font resolver per process: another part that set one first keeps it.
            If GlobalFontSettings.FontResolver Is Nothing AndAlso Environment.OSVersion.Platform = PlatformID.Unix Then
                GlobalFontSettings.FontResolver = New Risolutore_Font
            End If
            Dim fontTitolo As New XFont("Arial", 12, XFontStyleEx.Bold)
            Dim fontIntestazione As New XFont("Arial", 7, XFontStyleEx.Bold)
            Dim fontRiga As New XFont("Arial", 7, XFontStyleEx.Regular)

            Dim larghezze(Tabella.Columns.Count - 1) As Double
            For c As Integer = 0 To Tabella.Columns.Count - 1
                larghezze(c) = Tabella.Columns(c).ColumnName.Length
                For Each riga As DataRow In Tabella.Rows
                    larghezze(c) = Math.Max(larghezze(c), Math.Min(60, riga(c).ToString.Length))
                Next
            Next

            Dim documento As New PdfDocument
            documento.Info.Title = Titolo
            ' Plain streams: PDFsharp's deflated streams failed their checksum when run on Mono.
            documento.Options.NoCompression = True
            documento.Options.CompressContentStreams = False
            Dim prossima As Integer = 0, pagina As Integer = 0
            Do
                Dim foglio As PdfPage = documento.AddPage()
                foglio.Size = PdfSharp.PageSize.A4
                foglio.Orientation = PdfSharp.PageOrientation.Landscape
                pagina += 1
                Using gfx As XGraphics = XGraphics.FromPdfPage(foglio)
                    Dim utile As Double = foglio.Width.Point - 2 * Margine
                    Dim scala As Double = utile / Math.Max(1, larghezze.Sum())
                    Dim y As Double = Margine
                    gfx.DrawString(Titolo, fontTitolo, XBrushes.Black, New XRect(Margine, y, utile, 16), XStringFormats.TopLeft)
                    gfx.DrawString(Date.Now.ToString, fontRiga, XBrushes.Black, New XRect(Margine, y, utile, 16), XStringFormats.TopRight)
                    y += 22
                    Dim intestazioni(Tabella.Columns.Count - 1) As Object
                    For c As Integer = 0 To Tabella.Columns.Count - 1
                        intestazioni(c) = Tabella.Columns(c).ColumnName
                    Next
                    Call Scrivi_Riga(gfx, intestazioni, larghezze, scala, y, fontIntestazione, XBrushes.LightGray)
                    y += Altezza_Riga
                    While prossima < Tabella.Rows.Count AndAlso y + Altezza_Riga <= foglio.Height.Point - Margine - Altezza_Riga
                        Call Scrivi_Riga(gfx, Tabella.Rows(prossima).ItemArray, larghezze, scala, y, fontRiga, Nothing)
                        y += Altezza_Riga
                        prossima += 1
                    End While
                    gfx.DrawString("Page " & pagina, fontRiga, XBrushes.Black,
                                   New XRect(Margine, foglio.Height.Point - Margine, utile, Altezza_Riga), XStringFormats.Center)
                End Using
            Loop While prossima < Tabella.Rows.Count
            Using flusso As New FileStream(File_PDF, FileMode.Create, FileAccess.Write)
                documento.Save(flusso)
            End Using
        End Sub

        Private Sub Scrivi_Riga(ByVal gfx As XGraphics, ByVal valori() As Object, ByVal larghezze() As Double, ByVal scala As Double,
                                ByVal y As Double, ByVal carattere As XFont, ByVal sfondo As XBrush)
            Dim x As Double = Margine
            For c As Integer = 0 To valori.Length - 1
                Dim cella As New XRect(x, y, larghezze(c) * scala, Altezza_Riga)
                If sfondo IsNot Nothing Then gfx.DrawRectangle(sfondo, cella)
                gfx.DrawRectangle(XPens.Gray, cella)
                Dim stato As XGraphicsState = gfx.Save()
                gfx.IntersectClip(cella)
                gfx.DrawString(valori(c).ToString, carattere, XBrushes.Black, New XRect(x + 2, y, cella.Width - 4, Altezza_Riga), XStringFormats.CenterLeft)
                gfx.Restore(stato)
                x += cella.Width
            Next
        End Sub

        ''' <summary>The font files for PDFsharp on Linux, where it finds none of its own: every family is
        ''' drawn with the first sans-serif face found (regular or bold).</summary>
        Private Class Risolutore_Font
            Implements IFontResolver

            Private Shared ReadOnly File_Normali() As String = {
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"),
                "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf",
                "/usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf"}
            Private Shared ReadOnly File_Grassetto() As String = {
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arialbd.ttf"),
                "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf",
                "/usr/share/fonts/truetype/liberation/LiberationSans-Bold.ttf"}

            Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
                If bold AndAlso Trova(File_Grassetto) IsNot Nothing Then Return New FontResolverInfo("bold", False, italic)
                Return New FontResolverInfo("regular", bold, italic)
            End Function

            Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
                Dim file As String = Trova(If(faceName = "bold", File_Grassetto, File_Normali))
                If file Is Nothing Then Throw New FileNotFoundException("No font file for the PDF report (tried " & String.Join(", ", File_Normali) & ")")
                Return System.IO.File.ReadAllBytes(file)
            End Function

            Private Shared Function Trova(ByVal elenco() As String) As String
                Return elenco.FirstOrDefault(Function(f) f.Length > 0 AndAlso System.IO.File.Exists(f))
            End Function
        End Class

    End Module

End Namespace
