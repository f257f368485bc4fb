' TEMPORARY, until the [Files] issue brings 001_DalroZo/src/BGA_rep.vb: the signature of its PDF table writer, so the
' filling lists compile. Delete this file when BGA_rep.vb is merged.
Namespace Global.BGA_rep
    Public Module MakeREPORT
        Public Sub Report_PDF(ByVal File_PDF As String, ByVal Titolo As String, ByVal SQL_Query As String, ByVal Visualizza As Boolean)
            MsgBox("This function is not part of this version of DalroZo ...", MsgBoxStyle.Information, "Pelrerio Info")
        End Sub
    End Module
End Namespace
