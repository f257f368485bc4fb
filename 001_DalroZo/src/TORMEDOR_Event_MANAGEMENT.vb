Imports System.Data.OleDb

' The event log of the open project: every window writes its OPEN / CLOSE / Error lines here, and the
' working-time statistics of the users. Both do nothing when no project is open, and never throw:
' they are called from inside Catch blocks.
Public Module TORMEDOR_Event_MANAGEMENT

    ''' <summary>One row of TABELLA_EVENTI (viewed and edited by TORMEDOR_Events).</summary>
    Public Sub RegistrazioneEVENTO(ByVal evento As String)
        Scrivi("INSERT INTO TABELLA_EVENTI (DATA, ORA, USER_NAME, USER_PASS, EVENTO) VALUES (?, ?, ?, ?, ?)",
               Date.Today, Date.Now, My.Settings.User_NAME, My.Settings.User_PASS, evento)
    End Sub

    ''' <summary>One row of STATISTICS_USERS, encrypted as BGA_Statistics decrypts it.</summary>
    Public Sub RegistrazioneSTATISTICA(ByVal info As String)
        Try
            Scrivi("INSERT INTO STATISTICS_USERS (STATISTICS_INFO) VALUES (?)",
                   BGA_cry.BGA_Crypto.Encrypt(My.Settings.User_NAME & info, My.Settings.BGA_CryptoKEY))
        Catch
        End Try
    End Sub

    Private Sub Scrivi(ByVal sql As String, ByVal ParamArray valori() As Object)
        If String.IsNullOrEmpty(My.Settings.BGA_PRJ_strConn) Then Exit Sub
        Dim conn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
        Try
            conn.Open()
            Dim cmd As New OleDbCommand(sql, conn)
            For Each valore In valori
                cmd.Parameters.AddWithValue("?", If(valore, ""))
            Next
            cmd.ExecuteNonQuery()
        Catch
        Finally
            conn.Close()
        End Try
    End Sub

End Module

''' <summary>The same event log under the name that the BGA_ windows call.</summary>
Public NotInheritable Class BGA_Event_MANAGEMENT
    Public Shared Sub RegistrazioneEVENTO(ByVal evento As String)
        TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO(evento)
    End Sub
End Class
