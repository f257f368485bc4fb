' The memory buffer of the Work Progress WEB export: one text line per interconnection of the cable being
' written ("REV;PARTENZA;ARRIVO;NOTE"), paired by position with the cable's wires in the 'TI' CSV.
Public Module BGA_MemoryDATA

    Public Class TEMP_DATA_0
        Public TEMP_STRING_1 As String

        Public Sub New(ByVal TEMP_STRING_1 As String)
            Me.TEMP_STRING_1 = TEMP_STRING_1
        End Sub
    End Class

    Public BGA_TMP_0 As New List(Of TEMP_DATA_0)

End Module
