''' <summary>
''' The cabletray &amp; conduit code window (project catalogue ANAGRAFICA_PERCORSI, PRJ_Anag_PERCORSIevo) opened
''' beside the cabletray table, which finds it by this name; closing the cabletray windows closes it.
''' </summary>
Public Class PRJ_Tabella_PERCORSIevo_ANAG
    Inherits PRJ_Anag_PERCORSIevo

    Public Sub New()
        MyBase.New()
        Me.Name = "PRJ_Tabella_PERCORSIevo_ANAG"
    End Sub

End Class
