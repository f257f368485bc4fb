' The PDF filling lists of the project's trays and conduits ("Project Prints" of the main window), written by the
' PDF table writer of the cable-table reports (MakeREPORT.Report_PDF).
Namespace Global.BGA_rep

    ''' <summary>Cable tray filling list (TIPO_PERCORSO "P") and conduit filling list ("T"): each tray with its code,
    ''' dimension, level, length and fill, and the cables routed in it.</summary>
    Public Module REPORT_Percorsi_evo

        Private Function Elenco_Riempimenti(ByVal Tipo As String) As String
            Return "SELECT TABELLA_PERCORSI.REVISIONE_PERCORSO AS [REV], TABELLA_PERCORSI.PERCORSO AS [CABLETRAY], TABELLA_PERCORSI.CODICE_PERCORSO AS [CODE], " &
                "TABELLA_PERCORSI.DIMENSIONE_PERCORSO AS [DIMENSION], TABELLA_PERCORSI.LIVELLO_PERCORSO AS [LEVEL], TABELLA_PERCORSI.LUNGHEZZA_PERCORSO AS [LENGTH], " &
                "TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO AS [FILLING %], TABELLA_RIEMPIMENTI.CAVO AS [CABLE], TABELLA_CAVI.DIAMETRO_CAVO AS [DIAMETER] " &
                "FROM (TABELLA_PERCORSI LEFT JOIN TABELLA_RIEMPIMENTI ON TABELLA_PERCORSI.PERCORSO = TABELLA_RIEMPIMENTI.PERCORSO) " &
                "LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO " &
                "WHERE TABELLA_PERCORSI.TIPO_PERCORSO = '" & Tipo & "' ORDER BY TABELLA_PERCORSI.PERCORSO, TABELLA_RIEMPIMENTI.CAVO"
        End Function

        Public Sub ReportPDF_CABLETRAYFILLINGLIST(ByVal File_PDF As String, ByVal Visualizza As Boolean)
            Call MakeREPORT.Report_PDF(File_PDF, "Cable tray filling list", Elenco_Riempimenti("P"), Visualizza)
        End Sub

        Public Sub ReportPDF_CONDUITFILLINGLIST(ByVal File_PDF As String, ByVal Visualizza As Boolean)
            Call MakeREPORT.Report_PDF(File_PDF, "Conduit filling list", Elenco_Riempimenti("T"), Visualizza)
        End Sub

    End Module

End Namespace
