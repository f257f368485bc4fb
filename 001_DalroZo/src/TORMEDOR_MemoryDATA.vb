''' <summary>
''' Rows kept in memory while the routing of a cable is rebuilt ("push" the rows, delete them, insert the new
''' tray, then "pop" them back into TABELLA_RIEMPIMENTI): PRJ_Tabella_RIEMPIMENTIevo_PERCORSI's Insert.
''' </summary>
Public Module TORMEDOR_MemoryDATA

    Public TORMEDOR_TEMP_DATA As New List(Of TEMP_DATA)

    ''' <summary>One kept row: five texts and five numbers (a filling row uses revision, cable and tray).</summary>
    Public Class TEMP_DATA
        Public TEMP_STRING_1 As String
        Public TEMP_STRING_2 As String
        Public TEMP_STRING_3 As String
        Public TEMP_STRING_4 As String
        Public TEMP_STRING_5 As String
        Public TEMP_NUMBER_1 As Double
        Public TEMP_NUMBER_2 As Double
        Public TEMP_NUMBER_3 As Double
        Public TEMP_NUMBER_4 As Double
        Public TEMP_NUMBER_5 As Double

        Public Sub New(ByVal STRING_1 As String, ByVal STRING_2 As String, ByVal STRING_3 As String, ByVal STRING_4 As String, ByVal STRING_5 As String,
                       ByVal NUMBER_1 As Double, ByVal NUMBER_2 As Double, ByVal NUMBER_3 As Double, ByVal NUMBER_4 As Double, ByVal NUMBER_5 As Double)
            TEMP_STRING_1 = STRING_1
            TEMP_STRING_2 = STRING_2
            TEMP_STRING_3 = STRING_3
            TEMP_STRING_4 = STRING_4
            TEMP_STRING_5 = STRING_5
            TEMP_NUMBER_1 = NUMBER_1
            TEMP_NUMBER_2 = NUMBER_2
            TEMP_NUMBER_3 = NUMBER_3
            TEMP_NUMBER_4 = NUMBER_4
            TEMP_NUMBER_5 = NUMBER_5
        End Sub
    End Class

End Module
