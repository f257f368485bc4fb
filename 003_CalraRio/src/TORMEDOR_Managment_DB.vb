' Compacts a password-protected Access database by having the JRO Jet engine write a compacted
' copy named ProjectNAME plus "compact.ACCDB", then deleting the original and renaming the copy to
' the original file name; returns True only after that swap.
Imports System.IO

Partial Public Class TORMEDOR_Managment_DB


  Public Shared Function CompattaDB_Pelrerio(ProjectNAME As String, ProjectNAME_FOLDER As String, ProjectNAME_ACCDB As String, ProjectNAME_ACCDB_PASS As String)

    Try

      ' The .ldb lock file is taken as a sign the database is open, so compacting runs only when
      ' it is absent; otherwise the function returns False and touches nothing.
      Dim FileInfo_ProjectNAME_Ldb As New FileInfo(ProjectNAME_FOLDER & "\" & ProjectNAME & ".ldb")

      If FileInfo_ProjectNAME_Ldb.Exists = False Then

        ' A compacted copy left by an earlier run is stale while the original still exists.
        Dim FileInfo_Compact As New FileInfo(ProjectNAME_FOLDER & "\" & ProjectNAME & "compact.ACCDB")
        If FileInfo_Compact.Exists AndAlso File.Exists(ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB) Then
          FileInfo_Compact.Delete()
        End If

        Dim objJetEngine _
            = New JRO.JetEngine()
        ' Source and target use the same password and engine type, so the compacted copy stays
        ' protected.
        objJetEngine.CompactDatabase("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS & ";Jet OLEDB:Engine Type=5",
        "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectNAME_FOLDER & "\" & ProjectNAME & "compact.ACCDB" & ";Jet OLEDB:Database Password=" & ProjectNAME_ACCDB_PASS & ";Jet OLEDB:Engine Type=5")
        objJetEngine = Nothing

        Dim FileInfoP As New FileInfo(ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB)
        If FileInfoP.Exists Then
          ' The original must be removed first, since the rename target name has to be free.
          FileInfoP.Delete()
        End If

        ' RenameFile takes only a new name, so the copy stays in the same folder; for ProjectNAME
        ' "Shop", Shopcompact.ACCDB becomes ProjectNAME_ACCDB.
        My.Computer.FileSystem.RenameFile((ProjectNAME_FOLDER & "\" & ProjectNAME & "compact.ACCDB"), ProjectNAME_ACCDB)

        Return True
      Else
        Return False
      End If

    Catch ex As Exception
      ' If the original is already gone, put the compacted copy back under the original name.
      Dim CompactPath As String = ProjectNAME_FOLDER & "\" & ProjectNAME & "compact.ACCDB"
      Dim OriginalPath As String = ProjectNAME_FOLDER & "\" & ProjectNAME_ACCDB
      If Not File.Exists(OriginalPath) AndAlso File.Exists(CompactPath) Then
        File.Move(CompactPath, OriginalPath)
      End If
      ' A failure returns the same False as the locked case.
      Return False
    End Try

  End Function

End Class
