' Appends a list of cable trays to the routing of the cable selected in the grid, copies a button
' caption to the clipboard, and passes level upgrade or downgrade requests to MODIFICA_LEVELList.
' For each listed tray the import reads its TABELLA_PERCORSI row, inserts a TABELLA_RIEMPIMENTI
' row, and then asks the PRJ_Tabella_RIEMPIMENTIevo_PERCORSI form either to recalculate the tray's
' fill at once or to mark the tray, depending on that form's CheckBox1. After the loop the cable's
' rows are reloaded, references and cable length are refreshed, and the grid is updated. Each
' database step opens its own OleDb connection, picked by the same setting. Every handler shows,
' logs and copies its errors in the same way.
Imports C1.C1Excel

Imports System.Data.OleDb


Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds every tray listed in RibbonComboBox2 to the routing of the cable selected in
    ''' C1TrueDBGrid1. Trays already in the routing are reported and skipped, and so are trays that
    ''' TABELLA_PERCORSI does not hold. For each new tray, a TABELLA_RIEMPIMENTI row is inserted,
    ''' then the tray's fill is recalculated or the tray is marked for later.
    ''' </summary>
    Private Sub ImportCabletrayListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportCabletrayListToolStripMenuItem.Click

        Try


            ' Runs once, before any row is inserted and before Load_DataBASE_RIEMPIMENTI reloads
            ' this cable's rows at the end.
            Update_DataBASE_RIEMPIMENTI()

            ' Selecting each index in turn makes RibbonComboBox2.Text the current tray name, and
            ' the rest of the iteration reads that name. With an empty list the loop is skipped,
            ' but the reload and the success message still run.
            For J = 0 To RibbonComboBox2.Items.Count - 1
                ' DoEvents lets the form repaint between trays. The wait cursor is set again on
                ' each pass and is reset only at the end or in Catch.
                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor
                RibbonComboBox2.SelectedIndex = J
                ' A result other than -1 means the tray is already in this cable's routing. It
                ' gets a message and no insert, and the loop goes on to the next tray.
                If Ricerca_PERCORSO(RibbonComboBox2.Text) <> -1 Then
                    MsgBox("Cabletray '" & RibbonComboBox2.Text & "' existing in current routing ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Else


                    Dim PERCORSO As String = Nothing
                    Dim PERCORSO_RIEMPIMENTO As String = Nothing
                    Dim PERCORSO_TIPO As String = Nothing
                    Dim PERCORSO_DIMENSIONE As String = Nothing
                    Dim PERCORSO_LUNGHEZZA As String = Nothing
                    Dim PERCORSO_LIVELLO As String = Nothing

                    Dim CONN As OleDbConnection
                    Dim ds2 As DataSet
                    ' The name is matched exactly with =. ORDER BY ID makes Rows(0) the lowest-ID
                    ' match.
                    Dim selectstringFORMING As String = "Select * From TABELLA_PERCORSI " & "WHERE PERCORSO = ? ORDER BY ID"

                    ' This setting chooses between the local filling connection and the project
                    ' connection. Every connection in this method checks it the same way, so all
                    ' reads and writes use one database.
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        CONN = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                    Else
                        CONN = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    End If
                    ' Open is outside the Try. A failure here, or anywhere later in an iteration,
                    ' goes to the outer Catch and ends the whole import, while rows already
                    ' inserted for earlier trays stay.
                    CONN.Open()
                    Try


                        ds2 = New DataSet()
                        Dim TORMEDOR_tabFORMING As OleDbDataAdapter
                        TORMEDOR_tabFORMING = New OleDbDataAdapter(selectstringFORMING, CONN)
                        ' OleDb binds ? placeholders by position, so the parameter name is only a
                        ' label and the order of AddWithValue calls is what counts.
                        TORMEDOR_tabFORMING.SelectCommand.Parameters.AddWithValue("@PERCORSO", RibbonComboBox2.Text)
                        TORMEDOR_tabFORMING.Fill(ds2, "TMP_TABLE")

                        ' This is true when at least one row came back. With no rows, PERCORSO stays
                        ' Nothing, and the tray is skipped below.
                        If ds2.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                            PERCORSO = ds2.Tables("TMP_TABLE").Rows(0).Item("PERCORSO").ToString
                            PERCORSO_RIEMPIMENTO = ds2.Tables("TMP_TABLE").Rows(0).Item("RIEMPIMENTO_PERCORSO").ToString
                            PERCORSO_TIPO = ds2.Tables("TMP_TABLE").Rows(0).Item("TIPO_PERCORSO").ToString
                            PERCORSO_DIMENSIONE = ds2.Tables("TMP_TABLE").Rows(0).Item("DIMENSIONE_PERCORSO").ToString
                            PERCORSO_LUNGHEZZA = ds2.Tables("TMP_TABLE").Rows(0).Item("LUNGHEZZA_PERCORSO").ToString

                        End If


                    Finally
                        CONN.Close()
                    End Try
                    ' A tray missing from TABELLA_PERCORSI is skipped with no message and no
                    ' insert.
                    If PERCORSO Is Nothing Then Continue For

                    Dim TIPO_PERCORSO_REV As String = Nothing

                    If PERCORSO_TIPO.ToUpper = "P" Then

                        TIPO_PERCORSO_REV = My.Settings.REV_tp


                    ElseIf PERCORSO_TIPO.ToUpper = "T" Then
                        TIPO_PERCORSO_REV = My.Settings.REV_tt
                    ElseIf PERCORSO_TIPO.ToUpper = "Z" Then
                        TIPO_PERCORSO_REV = My.Settings.REV_tp
                    End If

                    ' INSERT ... SELECT over constant parameters adds exactly one row. Espr1 to
                    ' Espr3 only name the selected expressions, and the values go into the listed
                    ' columns by position.
                    Dim selectstring As String = "INSERT INTO TABELLA_RIEMPIMENTI ( REVISIONE_RIEMPIMENTO, CAVO, PERCORSO ) SELECT ? AS Espr1, ? AS Espr2, ? AS Espr3; "

                    Dim connAGG As OleDbConnection = Nothing

                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        connAGG = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                    Else
                        connAGG = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    End If

                    connAGG.Open()
                    Dim comm As Data.OleDb.OleDbCommand
                    Try
                        comm = New Data.OleDb.OleDbCommand(selectstring, connAGG)
                        comm.Parameters.AddWithValue("@REVISIONE_RIEMPIMENTO", If(TIPO_PERCORSO_REV, ""))
                        ' The cable is read from the grid's current row on every pass, so that row
                        ' has to stay on the same cable for the whole loop.
                        comm.Parameters.AddWithValue("@CAVO", C1TrueDBGrid1.Columns("CAVO").Value.ToString)
                        comm.Parameters.AddWithValue("@PERCORSO", If(PERCORSO, ""))
                        comm.ExecuteNonQuery()
                    Finally
                        connAGG.Close()
                    End Try

                    'VERIFICA PERCORSO

                    Dim N_PERCORSO As Integer = CInt(PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(PERCORSO))
                    ' N_PERCORSO is the tray's row in the other form's grid, or -1 when it is not
                    ' shown there. CheckBox1 decides between recalculating now and only marking
                    ' the tray.
                    If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.CheckBox1.Checked Then
                        If N_PERCORSO <> -1 Then

                            ' When the tray is shown in that grid, its values are taken from the
                            ' grid rather than from the query above. This adds LIVELLO_PERCORSO,
                            ' and the type is upper-cased.
                            PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "PERCORSO").ToString
                            PERCORSO_RIEMPIMENTO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "RIEMPIMENTO_PERCORSO").ToString
                            PERCORSO_TIPO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "TIPO_PERCORSO").ToString.ToUpper
                            PERCORSO_DIMENSIONE = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "DIMENSIONE_PERCORSO").ToString
                            PERCORSO_LUNGHEZZA = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "LUNGHEZZA_PERCORSO").ToString
                            PERCORSO_LIVELLO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "LIVELLO_PERCORSO").ToString

                            ' The recalculated fill is written into the grid cell first, and
                            ' Update_DataBASE then stores the grid in the database.
                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "RIEMPIMENTO_PERCORSO") = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento(PERCORSO, PERCORSO_RIEMPIMENTO, PERCORSO_TIPO, PERCORSO_DIMENSIONE, PERCORSO_LUNGHEZZA, PERCORSO_LIVELLO)

                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()


                        Else

                            ' The tray is not in the grid, so it is queried again, this time with
                            ' LIVELLO_PERCORSO, and handed to Ricalcolo_Riempimento_Percorso,
                            ' whose result is not assigned here. With no matching row, nothing is
                            ' recalculated.
                            selectstringFORMING = "Select * From TABELLA_PERCORSI " & "WHERE PERCORSO = ? ORDER BY ID"

                            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                                CONN = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                            Else
                                CONN = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                            End If
                            CONN.Open()
                            Try

                                ds2 = New DataSet()
                                Dim TORMEDOR_tabFORMING_percorsi As OleDbDataAdapter
                                TORMEDOR_tabFORMING_percorsi = New OleDbDataAdapter(selectstringFORMING, CONN)
                                TORMEDOR_tabFORMING_percorsi.SelectCommand.Parameters.AddWithValue("@PERCORSO", If(PERCORSO, ""))
                                TORMEDOR_tabFORMING_percorsi.Fill(ds2, "TMP_TABLE")

                                If ds2.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                                    PERCORSO = ds2.Tables("TMP_TABLE").Rows(0).Item("PERCORSO").ToString
                                    PERCORSO_RIEMPIMENTO = ds2.Tables("TMP_TABLE").Rows(0).Item("RIEMPIMENTO_PERCORSO").ToString
                                    PERCORSO_TIPO = ds2.Tables("TMP_TABLE").Rows(0).Item("TIPO_PERCORSO").ToString
                                    PERCORSO_DIMENSIONE = ds2.Tables("TMP_TABLE").Rows(0).Item("DIMENSIONE_PERCORSO").ToString
                                    PERCORSO_LUNGHEZZA = ds2.Tables("TMP_TABLE").Rows(0).Item("LUNGHEZZA_PERCORSO").ToString
                                    PERCORSO_LIVELLO = ds2.Tables("TMP_TABLE").Rows(0).Item("LIVELLO_PERCORSO").ToString

                                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento_Percorso(PERCORSO, PERCORSO_RIEMPIMENTO, PERCORSO_TIPO, PERCORSO_DIMENSIONE, PERCORSO_LUNGHEZZA, PERCORSO_LIVELLO)
                                End If

                            Finally
                                CONN.Close()
                            End Try

                        End If
                    Else
                        If N_PERCORSO <> -1 Then
                            ' In marking mode the grid row's MARKER is set and ToolStripButton1 on
                            ' that form is enabled before the grid is saved.
                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Item(N_PERCORSO, "MARKER") = True
                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.ToolStripButton1.Enabled = True
                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                        Else
                            ' This matches the name exactly with =, like the lookups above.
                            selectstring = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "


                            ' The UPDATE sets MARKER on every row with this exact name, while the
                            ' lookups above use only the lowest-ID row.
                            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                                connAGG = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                            Else
                                connAGG = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                            End If

                            connAGG.Open()
                            Try
                                comm = New Data.OleDb.OleDbCommand(selectstring, connAGG)
                                comm.Parameters.AddWithValue("@PERCORSO", If(PERCORSO, ""))
                                comm.ExecuteNonQuery()
                            Finally
                                connAGG.Close()
                            End Try
                        End If
                    End If

                End If

            Next


            ' The cable name is placed in the SQL text with single quotes doubled, so A'1 becomes
            ' 'A''1'. The reload brings back all of the cable's rows ordered by ID, including the
            ' ones just inserted.
            Dim selectstringRIEMPIMENTI As String = "Select * From TABELLA_RIEMPIMENTI " & "WHERE CAVO = '" & C1TrueDBGrid1.Columns("CAVO").Value.ToString.Replace("'", "''") & "' ORDER BY ID "
            Load_DataBASE_RIEMPIMENTI(selectstringRIEMPIMENTI)

            ' 11.07.2014
            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Aggiorna_Riferimenti_Percorsi()
            ' The length is recalculated after the reload, for the cable in the grid's current
            ' row.
            RICALCOLO_LUNGHEZZA_CAVO(C1TrueDBGrid1.Columns("CAVO").Value.ToString)


            Aggiorna_Dati_Griglia()

            ' This message appears even when every tray was skipped or reported as already
            ' present.
            MsgBox("Import Cabletray successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here because an exception can leave the loop while the wait
            ' cursor is still set.
            Me.Cursor = Cursors.Default
            ' A new StackFrame at this point reports the handler's own method, whose name is added
            ' to the message with the form name.
            Dim method As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"

            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
            ' The message is shown, logged through RegistrazioneEVENTO and then placed on the
            ' clipboard, replacing whatever was there.
            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub


    ''' <summary>
    ''' The clipboard is cleared first, so an empty caption leaves it empty and not holding older
    ''' text. The check is needed because Clipboard.SetText throws on an empty string.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)

    End Sub

    ''' <summary>
    ''' The upgrade handler and the downgrade handler differ only in the mode string passed to
    ''' MODIFICA_LEVELList. Their errors are handled like the import's.
    ''' </summary>
    Private Sub UpgradeLevelListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeLevelListToolStripMenuItem.Click
        Try


            MODIFICA_LEVELList("UPGRADE")


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim method As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"

            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the upgrade handler but passes "DOWNGRADE". The cursor is reset in Catch even though
    ''' this handler never sets it.
    ''' </summary>
    Private Sub DowngradeLevelListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DowngradeLevelListToolStripMenuItem.Click
        Try


            MODIFICA_LEVELList("DOWNGRADE")


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim method As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"

            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub
End Class
