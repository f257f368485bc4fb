' Stand-in for ADODB.Connection (ADO, COM) over the SQLite file that stands for an Access file (see AccessFile.vb).
Namespace Global.ADODB

    Public Class Connection
        Friend Path As String

        Public Sub Open(ConnectionString As String)
            Dim file = AccessFile.DataSource(ConnectionString)
            AccessFile.Connect(file).Dispose()
            Path = file
        End Sub

        Public Sub Close()
            Path = Nothing
        End Sub
    End Class

End Namespace
