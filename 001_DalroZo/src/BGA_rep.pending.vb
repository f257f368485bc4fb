' TEMPORARY, until the [Files] issue brings 001_DalroZo/src/BGA_rep.vb: the signatures of its cable-table
' reports, so the cable table compiles. Delete this file when BGA_rep.vb is merged.
Namespace Global.BGA_rep
    Public Module REPORT_Cavi_evo
        Public Sub ReportPDF_TABLEOFCABLE(ByVal File_PDF As String, ByVal Visualizza As Boolean)
            MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
        End Sub

        Public Sub ReportPDF_INTERCONNECTIONLIST(ByVal File_PDF As String, ByVal Visualizza As Boolean)
            MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
        End Sub
    End Module

    Public Module MakeREPORT
        Public Sub Report_PDF(ByVal File_PDF As String, ByVal Titolo As String, ByVal SQL_Query As String, ByVal Visualizza As Boolean)
            MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
        End Sub
    End Module
End Namespace
