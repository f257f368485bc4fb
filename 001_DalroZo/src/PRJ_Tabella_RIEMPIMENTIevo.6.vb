' Shifts the level letter at the end of each tray or conduit name in C1TrueDBGrid2 and keeps the
' routing tables in step. For each row, MODIFICA_LEVELList builds a new name with
' String_downgrade_CHAR or String_upgrade_CHAR. It refuses the new name if it is already in the
' grid or absent from TABELLA_PERCORSI; otherwise it writes the name and a revision value into the
' row and calls Update_DataBASE_RIEMPIMENTI. It then refreshes the new tray and the old tray on
' PRJ_Tabella_RIEMPIMENTIevo_PERCORSI, recalculating fill at once or only flagging MARKER, as that
' form's CheckBox1 decides, and finally recalculates the current cable's length.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports System.Math
Imports C1.C1Excel

Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tipo_modifica selects the direction: "UPGRADE" shifts through String_downgrade_CHAR and
    ''' "DOWNGRADE" through String_upgrade_CHAR. Any other value leaves every new name Nothing, so
    ''' each row runs its lookup with an empty string.
    ''' </summary>
    Private Sub MODIFICA_LEVELList(ByVal Tipo_modifica As String)

        ' A single Try wraps the whole loop, so the first exception on any row stops every later
        ' row. Rows already handled keep their changes.
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The default button is No. Answering No skips all trays, but the cable recalculation
            ' after the loop still runs.
            If MessageBox.Show("Do you want modify level for all cabletray or conduit ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                'TRAY E CONDUIT ******************************************************************************************************************************************
                For i2 = 0 To C1TrueDBGrid2.Splits(0).Rows.Count - 1
                    ' Setting Row makes the later Columns(...).Value reads and writes act on row
                    ' i2.
                    C1TrueDBGrid2.Row = i2

                    Me.Cursor = Cursors.WaitCursor

                    Dim PERCORSO_previous As String = Nothing
                    ' Both variables are declared inside the loop and reset to Nothing here.
                    ' Without that, a VB local declared in a loop keeps the previous row's value,
                    ' so a failed shift would reuse the last name.
                    Dim PERCORSO_MOD As String = Nothing
                    PERCORSO_previous = C1TrueDBGrid2.Columns("PERCORSO").Value.ToString
                    If Tipo_modifica = "UPGRADE" Then
                        ' An empty name makes this Substring start at -1 and throw. The throw ends
                        ' the whole loop in the Catch.
                        Dim SEZ_modif As String = PERCORSO_previous.Substring(Len(PERCORSO_previous) - 1, 1)
                        ' A single trailing digit is kept as a suffix and the letter before it is
                        ' shifted, e.g. "TR10B2" becomes "TR10C2". With two trailing digits the
                        ' shifted character is a digit, which the letter table does not map, so
                        ' Nothing comes back and the new name is left unset.
                        If IsNumeric(SEZ_modif) = True Then
                            ' A one-character name that is a digit throws here for the same
                            ' reason, since the start index becomes -1.
                            SEZ_modif = PERCORSO_previous.Substring(Len(PERCORSO_previous) - 2, 1)
                            If String_downgrade_CHAR(SEZ_modif) IsNot Nothing Then PERCORSO_MOD = PERCORSO_previous.Substring(0, Len(PERCORSO_previous) - 2) & String_downgrade_CHAR(SEZ_modif) & PERCORSO_previous.Substring(Len(PERCORSO_previous) - 1, 1)
                        Else
                            If String_downgrade_CHAR(SEZ_modif) IsNot Nothing Then PERCORSO_MOD = PERCORSO_previous.Substring(0, Len(PERCORSO_previous) - 1) & String_downgrade_CHAR(SEZ_modif)
                        End If
                    ElseIf Tipo_modifica = "DOWNGRADE" Then
                        ' DOWNGRADE applies the same suffix rule as UPGRADE, keeping one trailing
                        ' digit, but takes the replacement letter from String_upgrade_CHAR.
                        Dim SEZ_modif As String = PERCORSO_previous.Substring(Len(PERCORSO_previous) - 1, 1)
                        If IsNumeric(SEZ_modif) = True Then
                            SEZ_modif = PERCORSO_previous.Substring(Len(PERCORSO_previous) - 2, 1)
                            If String_upgrade_CHAR(SEZ_modif) IsNot Nothing Then PERCORSO_MOD = PERCORSO_previous.Substring(0, Len(PERCORSO_previous) - 2) & String_upgrade_CHAR(SEZ_modif) & PERCORSO_previous.Substring(Len(PERCORSO_previous) - 1, 1)
                        Else
                            If String_upgrade_CHAR(SEZ_modif) IsNot Nothing Then PERCORSO_MOD = PERCORSO_previous.Substring(0, Len(PERCORSO_previous) - 1) & String_upgrade_CHAR(SEZ_modif)
                        End If
                    End If

                    ' The new name must not already be in the grid's current routing. If it is,
                    ' the row is left untouched and only a warning is shown.
                    If Ricerca_PERCORSO(PERCORSO_MOD) <> -1 Then
                        'ESISTENTE**********************************
                        MsgBox("Cabletray '" & PERCORSO_MOD & "' existing in current routing ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Else
                        Dim PERCORSO As String = Nothing
                        Dim RIEMPIMENTO_PERCORSO As String = Nothing
                        Dim TIPO_PERCORSO As String = Nothing
                        Dim DIMENSIONE_PERCORSO As String = Nothing
                        Dim LUNGHEZZA_PERCORSO As String = Nothing
                        Dim LIVELLO_PERCORSO As String = Nothing

                        ' The name is matched exactly with =, so _ or % in it match only themselves.
                        Dim cmdString As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID"
                        Dim ConnectionOLE As OleDbConnection = Nothing
                        If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                            ConnectionOLE = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                        Else
                            ConnectionOLE = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                        End If
                        ' The connection is opened before the fill and closed in the Finally, so a
                        ' failed query does not leave it open.
                        ConnectionOLE.Open()

                        Dim DsLIVELLIPercorsi As New DataSet
                        Dim DaLIVELLIPercorsi As New OleDbDataAdapter(cmdString, ConnectionOLE)
                        ' PERCORSO_MOD is still Nothing when Tipo_modifica is neither UPGRADE nor
                        ' DOWNGRADE, or when the level letter cannot be shifted. An empty string is
                        ' bound instead, because a Nothing value would leave the parameter unset.
                        Try
                            DaLIVELLIPercorsi.SelectCommand.Parameters.AddWithValue("?", If(PERCORSO_MOD, String.Empty))
                            DaLIVELLIPercorsi.Fill(DsLIVELLIPercorsi, "TMP_TABLE")
                        Finally
                            ConnectionOLE.Close()
                        End Try

                        ' Count - 1 = -1 means no rows came back. The new level must already exist
                        ' in TABELLA_PERCORSI, or the row is left as it was.
                        If DsLIVELLIPercorsi.Tables("TMP_TABLE").Rows.Count - 1 = -1 Then
                            MsgBox(Tipo_modifica & " on Cabletray '" & PERCORSO_previous & "' not possible ...", MsgBoxStyle.Information, "Pelrerio Info")
                        Else

                            ' With several matches, only the first one by ID supplies the tray's
                            ' data.
                            PERCORSO = DsLIVELLIPercorsi.Tables("TMP_TABLE").Rows(0)("PERCORSO").ToString
                            RIEMPIMENTO_PERCORSO = DsLIVELLIPercorsi.Tables("TMP_TABLE").Rows(0)("RIEMPIMENTO_PERCORSO").ToString
                            TIPO_PERCORSO = DsLIVELLIPercorsi.Tables("TMP_TABLE").Rows(0)("TIPO_PERCORSO").ToString
                            DIMENSIONE_PERCORSO = DsLIVELLIPercorsi.Tables("TMP_TABLE").Rows(0)("DIMENSIONE_PERCORSO").ToString
                            LUNGHEZZA_PERCORSO = DsLIVELLIPercorsi.Tables("TMP_TABLE").Rows(0)("LUNGHEZZA_PERCORSO").ToString

                            'REVISIONE TP-TT*******************************************
                            Dim REV_VALUE As String = Nothing
                            ' Only types P and T are mapped, to REV_tp and REV_tt. Any other type
                            ' writes Nothing into the revision column.
                            If TIPO_PERCORSO.ToUpper = "P" Then
                                REV_VALUE = My.Settings.REV_tp
                            ElseIf TIPO_PERCORSO.ToUpper = "T" Then
                                REV_VALUE = My.Settings.REV_tt
                            End If
                            ' The revision and the new name are both written to the current row
                            ' before Update_DataBASE_RIEMPIMENTI is called.
                            C1TrueDBGrid2.Columns("REVISIONE_RIEMPIMENTO").Value = REV_VALUE
                            'FINE**************************************************


                            C1TrueDBGrid2.Columns("PERCORSO").Value = PERCORSO_MOD


                            'MODIFICA TABELLA RIEMPIMENTI 
                            Update_DataBASE_RIEMPIMENTI()


                            ' The row has moved from the old tray to the new one, so both trays
                            ' are refreshed: first the new tray, read back from the database, then
                            ' PERCORSO_previous further down. -1 means the tray is not in that
                            ' form's grid.
                            Dim indice_PERCORSI As Integer = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(PERCORSO)
                            ' When CheckBox1 is checked, fill is recalculated now. When it is
                            ' unchecked, the tray is only flagged with MARKER.
                            If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.CheckBox1.Checked = True Then
                                If indice_PERCORSI <> -1 Then
                                    PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "PERCORSO").ToString
                                    RIEMPIMENTO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "RIEMPIMENTO_PERCORSO").ToString
                                    ' The type is upper-cased from the grid value before it is
                                    ' passed to Ricalcolo_Riempimento.
                                    TIPO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "TIPO_PERCORSO").ToString.ToUpper
                                    DIMENSIONE_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "DIMENSIONE_PERCORSO").ToString
                                    LUNGHEZZA_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "LUNGHEZZA_PERCORSO").ToString
                                    LIVELLO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "LIVELLO_PERCORSO").ToString
                                    ' The value returned by Ricalcolo_Riempimento replaces the
                                    ' grid cell, and Update_DataBASE then runs on that form.
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "RIEMPIMENTO_PERCORSO") = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                                Else
                                    'AGGIUNTA NUOVO PERCORSO
                                    Dim cmdString_PERCORSI As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID"
                                    Dim ConnectionOLE_PERCORSI As OleDbConnection = Nothing
                                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                                        ConnectionOLE_PERCORSI = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                                    Else
                                        ConnectionOLE_PERCORSI = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                                    End If
                                    ConnectionOLE_PERCORSI.Open()
                                    Try

                                        Dim DsPERCORSI As New DataSet
                                        Dim DaPERCORSI As New OleDbDataAdapter(cmdString_PERCORSI, ConnectionOLE_PERCORSI)
                                        DaPERCORSI.SelectCommand.Parameters.AddWithValue("?", PERCORSO)
                                        DaPERCORSI.Fill(DsPERCORSI, "TMP2_TABLE")

                                        ' If the tray is missing from the table, the empty branch
                                        ' skips recalculation with no message.
                                        If DsPERCORSI.Tables("TMP2_TABLE").Rows.Count - 1 = -1 Then

                                        Else
                                            PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("PERCORSO").ToString
                                            RIEMPIMENTO_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("RIEMPIMENTO_PERCORSO").ToString
                                            TIPO_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("TIPO_PERCORSO").ToString
                                            DIMENSIONE_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("DIMENSIONE_PERCORSO").ToString
                                            LUNGHEZZA_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("LUNGHEZZA_PERCORSO").ToString
                                            LIVELLO_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("LIVELLO_PERCORSO").ToString
                                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento_Percorso(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                                        End If
                                    Finally
                                        ConnectionOLE_PERCORSI.Close()
                                    End Try
                                End If

                            Else
                                If indice_PERCORSI <> -1 Then
                                    ' In the grid branch, the flag is set on the row,
                                    ' ToolStripButton1 is enabled, and the change is saved through
                                    ' Update_DataBASE.
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "MARKER") = True
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.ToolStripButton1.Enabled = True
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                                Else
                                    ' In the database branch, the tray is not in the other form's
                                    ' grid, so MARKER is set straight in TABELLA_PERCORSI on every
                                    ' row with that name.
                                    Dim cmdString_MARKER As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "
                                    Dim oleDbCmd As OleDbCommand = Nothing
                                    Dim ConnectionOLE_MARKER As OleDbConnection = Nothing
                                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                                        ConnectionOLE_MARKER = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                                    Else
                                        ConnectionOLE_MARKER = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                                    End If
                                    ConnectionOLE_MARKER.Open()
                                    Try
                                        oleDbCmd = New OleDbCommand(cmdString_MARKER, ConnectionOLE_MARKER)
                                        oleDbCmd.Parameters.AddWithValue("?", PERCORSO)
                                        oleDbCmd.ExecuteNonQuery()
                                    Finally
                                        ConnectionOLE_MARKER.Close()
                                    End Try
                                End If

                            End If

                            'MODIFICA TABELLA RIEMPIMENTI PERCORSI
                            indice_PERCORSI = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(PERCORSO_previous)
                            If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.CheckBox1.Checked = True Then
                                If indice_PERCORSI <> -1 Then
                                    PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "PERCORSO").ToString
                                    RIEMPIMENTO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "RIEMPIMENTO_PERCORSO").ToString
                                    TIPO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "TIPO_PERCORSO").ToString.ToUpper
                                    DIMENSIONE_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "DIMENSIONE_PERCORSO").ToString
                                    LUNGHEZZA_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "LUNGHEZZA_PERCORSO").ToString
                                    LIVELLO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "LIVELLO_PERCORSO").ToString
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "RIEMPIMENTO_PERCORSO") = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                                Else
                                    'AGGIUNTA NUOVO PERCORSO
                                    Dim cmdString_PERCORSI As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID"
                                    Dim ConnectionOLE_PERCORSI As OleDbConnection = Nothing
                                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                                        ConnectionOLE_PERCORSI = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                                    Else
                                        ConnectionOLE_PERCORSI = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                                    End If
                                    ConnectionOLE_PERCORSI.Open()
                                    Try

                                        Dim DsPERCORSI As New DataSet
                                        Dim DaPERCORSI As New OleDbDataAdapter(cmdString_PERCORSI, ConnectionOLE_PERCORSI)
                                        ' The old name is bound here, not PERCORSO, which at this
                                        ' point still holds the new tray's name.
                                        DaPERCORSI.SelectCommand.Parameters.AddWithValue("?", PERCORSO_previous)
                                        DaPERCORSI.Fill(DsPERCORSI, "TMP2_TABLE")

                                        If DsPERCORSI.Tables("TMP2_TABLE").Rows.Count - 1 = -1 Then

                                        Else
                                            PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("PERCORSO").ToString
                                            RIEMPIMENTO_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("RIEMPIMENTO_PERCORSO").ToString
                                            TIPO_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("TIPO_PERCORSO").ToString
                                            DIMENSIONE_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("DIMENSIONE_PERCORSO").ToString
                                            LUNGHEZZA_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("LUNGHEZZA_PERCORSO").ToString
                                            LIVELLO_PERCORSO = DsPERCORSI.Tables("TMP2_TABLE").Rows(0)("LIVELLO_PERCORSO").ToString
                                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento_Percorso(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                                        End If
                                    Finally
                                        ConnectionOLE_PERCORSI.Close()
                                    End Try
                                End If

                            Else
                                If indice_PERCORSI <> -1 Then
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(indice_PERCORSI, "MARKER") = True
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.ToolStripButton1.Enabled = True
                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                                Else
                                    Dim cmdString_MARKER As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "
                                    Dim oleDbCmd As OleDbCommand = Nothing
                                    Dim ConnectionOLE_MARKER As OleDbConnection = Nothing
                                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                                        ConnectionOLE_MARKER = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                                    Else
                                        ConnectionOLE_MARKER = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                                    End If
                                    ConnectionOLE_MARKER.Open()
                                    Try
                                        oleDbCmd = New OleDbCommand(cmdString_MARKER, ConnectionOLE_MARKER)
                                        oleDbCmd.Parameters.AddWithValue("?", PERCORSO_previous)
                                        oleDbCmd.ExecuteNonQuery()
                                    Finally
                                        ConnectionOLE_MARKER.Close()
                                    End Try
                                End If

                            End If
                            ' The connection was already closed after the fill, so this call finds
                            ' it closed.
                            ConnectionOLE.Close()
                        End If
                    End If
                Next
            End If
            'CAVI ******************************************************************************************************************************************
            RICALCOLO_LUNGHEZZA_CAVO(C1TrueDBGrid1.Columns("CAVO").Value.ToString)

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset first, so the message box does not show the wait cursor.
            Me.Cursor = Cursors.Default
            ' A new StackFrame taken here reports MODIFICA_LEVELList. The text therefore names the
            ' form and this method.
            Dim currentMethod As System.Reflection.MethodBase = New StackFrame().GetMethod
            Dim WriteError As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"
            MsgBox(WriteError, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & WriteError)
            ' The error text is shown, logged through RegistrazioneEVENTO and put on the clipboard
            ' in place of whatever was there.
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(WriteError)
        End Try

    End Sub

    ''' <summary>
    ''' Maps a level letter to the one after it in a 21-letter sequence without J, K, W, X and Y.
    ''' MODIFICA_LEVELList uses it for UPGRADE, e.g. "TR10B" becomes "TR10C".
    ''' </summary>
    Function String_downgrade_CHAR(ByVal DATA_partial_NAME As String) As String

        Try

            ' Only single letters A to V in the table match. Z, digits and any other text fall
            ' through to the Return Nothing at the end.
            Select Case DATA_partial_NAME
                Case Is = "A"
                    Return "B"
                Case Is = "B"
                    Return "C"
                Case Is = "C"
                    Return "D"
                Case Is = "D"
                    Return "E"
                Case Is = "E"
                    Return "F"
                Case Is = "F"
                    Return "G"
                Case Is = "G"
                    Return "H"
                Case Is = "H"
                    Return "I"
                ' J and K are skipped, so "TR10I" shifts to "TR10L".
                Case Is = "I"
                    Return "L"
                Case Is = "L"
                    Return "M"
                Case Is = "M"
                    Return "N"
                Case Is = "N"
                    Return "O"
                Case Is = "O"
                    Return "P"
                Case Is = "P"
                    Return "Q"
                Case Is = "Q"
                    Return "R"
                Case Is = "R"
                    Return "S"
                Case Is = "S"
                    Return "T"
                Case Is = "T"
                    Return "U"
                Case Is = "U"
                    Return "V"
                ' W, X and Y are skipped, so V shifts to Z, and Z itself has no successor.
                Case Is = "V"
                    Return "Z"

            End Select

        Catch ex As Exception
            Return Nothing
        End Try

        ' Nothing marks an unmapped value; the caller above then leaves the new name unset.
        Return Nothing

    End Function

End Class
