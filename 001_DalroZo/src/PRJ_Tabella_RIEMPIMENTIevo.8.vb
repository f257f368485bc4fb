' Handles zoom menu choices and keeps cable lengths and route fill percentages consistent between
' a local filling database and the shared project database, both reached over OleDb. Each zoom
' handler shown checks its own menu item, unchecks the others and passes a scale factor to
' BGA_Zoom. A cable's total length is the sum of the lengths of the routes it runs through, plus
' the initial and final lengths from the current grid row. The upload first flags the user in
' NETWORK_USERS. It then replaces the project's filling rows for the user's board with the local
' rows, recalculates the fill of every route involved in both databases, and clears the flag. The
' recalculation and upload methods show errors in a message box, copy them to the clipboard and
' log them through BGA_Event_MANAGEMENT.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes 120% the only checked zoom item, then rescales by 1.2. On failure it resets the
    ''' cursor, puts the message on the clipboard and shows it.
    ''' </summary>
    Private Sub Zoom120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom120.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = True
            Zoom150.Checked = False
            Zoom200.Checked = False
            BGA_Zoom(1.2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the 120% handler, with 150% checked and a factor of 1.5.
    ''' </summary>
    Private Sub Zoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom150.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = True
            Zoom200.Checked = False
            BGA_Zoom(1.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern again, with 200% checked and a factor of 2.
    ''' </summary>
    Private Sub Zoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom200.Click
        Try
            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = True
            BGA_Zoom(2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the summed LUNGHEZZA_PERCORSO of every route joined to the given cable, as an
    ''' untyped value read straight from the result row. The query goes to the local filling
    ''' database when ProjectNAME_NETWORK_LocalFILLING is set, otherwise to the project database.
    ''' Any exception, including a failed Fill, ends in a return of 0, so callers cannot tell an
    ''' error from a cable with no length.
    ''' </summary>
    Public Function Calcolo_Lunghezza_Cavo_Percorsi(Cavo As String)
        Try
            Dim My_Connection As System.Data.OleDb.OleDbConnection
            Dim TMPDataSet As DataSet
            Dim Sql As String = "SELECT Sum(TABELLA_PERCORSI.LUNGHEZZA_PERCORSO) AS SommaDiLUNGHEZZA_PERCORSO FROM TABELLA_RIEMPIMENTI INNER JOIN TABELLA_PERCORSI ON TABELLA_RIEMPIMENTI.PERCORSO = TABELLA_PERCORSI.PERCORSO GROUP BY TABELLA_RIEMPIMENTI.CAVO HAVING (((TABELLA_RIEMPIMENTI.CAVO)=?));"
            ' This connection choice is repeated in RICALCOLO_LUNGHEZZA_CAVO, so both read lengths
            ' from the same database.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If
            '
            My_Connection.Open()
            TMPDataSet = New DataSet()
            Dim My_COMMAND = New System.Data.OleDb.OleDbDataAdapter(Sql, My_Connection)
            ' OleDb binds parameters by position, not by name, so this value fills the single ? in
            ' the HAVING clause.
            My_COMMAND.SelectCommand.Parameters.AddWithValue("?", Cavo)
            Try
                My_COMMAND.Fill(TMPDataSet, "TMP_TABLE")
            Catch
                ' Closes the connection before rethrowing, because the outer catch turns every
                ' error into a return value of 0.
                My_Connection.Close()
                Throw
            End Try
            TMPDataSet.AcceptChanges()
            My_Connection.Close()
            ' GROUP BY with HAVING gives no row at all for a cable that has no routes, so the
            ' count test returns 0 instead of reading a missing row.
            If TMPDataSet.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                Return TMPDataSet.Tables("TMP_TABLE").Rows(0)("SommaDiLUNGHEZZA_PERCORSO")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Recomputes LUNGHEZZA_TOTALE for the grid's current row as initial length plus final length
    ''' plus the route sum, rounded to two decimals. It also stamps REV_tc into REVISIONE_CAVO and
    ''' then calls Update_DataBASE. The route sum uses the same query and the same database choice
    ''' as Calcolo_Lunghezza_Cavo_Percorsi. Unlike that function, it reports errors to the user
    ''' instead of returning 0.
    ''' </summary>
    Public Sub RICALCOLO_LUNGHEZZA_CAVO(Cavo As String)
        Try
            Dim Lunghezza_Cavo_Percorsi As Double = 0
            Dim Lunghezza_Cavo_Finale As Double = 0
            Dim Lunghezza_Cavo_Iniziale As Double = 0

            Dim My_Connection As System.Data.OleDb.OleDbConnection
            Dim TMPDataSet As DataSet


            Dim Sql As String = " SELECT Sum(TABELLA_PERCORSI.LUNGHEZZA_PERCORSO) AS SommaDiLUNGHEZZA_PERCORSO FROM TABELLA_RIEMPIMENTI INNER JOIN TABELLA_PERCORSI ON TABELLA_RIEMPIMENTI.PERCORSO = TABELLA_PERCORSI.PERCORSO GROUP BY TABELLA_RIEMPIMENTI.CAVO HAVING (((TABELLA_RIEMPIMENTI.CAVO)=?));"
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If
            '
            My_Connection.Open()
            TMPDataSet = New DataSet()
            TMPDataSet.AcceptChanges()

            Dim My_COMMAND = New System.Data.OleDb.OleDbDataAdapter(Sql, My_Connection)
            My_COMMAND.SelectCommand.Parameters.AddWithValue("?", Cavo)

            Try
                My_COMMAND.Fill(TMPDataSet, "TMP_TABLE")
            Catch
                My_Connection.Close()
                Throw
            End Try
            My_Connection.Close()
            If TMPDataSet.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                ' The summed value passes through ToString and is then converted back to Double
                ' when it is assigned, using the current culture.
                Lunghezza_Cavo_Percorsi = TMPDataSet.Tables("TMP_TABLE").Rows(0)("SommaDiLUNGHEZZA_PERCORSO").ToString
            End If

            ' A blank grid cell counts as 0, so a cable with no initial length still gets a total.
            If C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value.ToString <> "" Then
                Lunghezza_Cavo_Iniziale = C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value
            Else
                Lunghezza_Cavo_Iniziale = 0
            End If
            '

            If C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value.ToString <> "" Then
                Lunghezza_Cavo_Finale = C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value
            Else
                Lunghezza_Cavo_Finale = 0
            End If

            C1TrueDBGrid1.Columns("REVISIONE_CAVO").Value = My.Settings.REV_tc

            ' Example: an initial length of 1.5, a final length of 2.25 and a route sum of 10.333
            ' give 14.083, which is stored as 14.08.
            C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value = Math.Round(Lunghezza_Cavo_Iniziale + Lunghezza_Cavo_Finale + Lunghezza_Cavo_Percorsi, 2)

            ' Called only after both grid cells are set, so the saved row holds the new total and
            ' the new revision together.
            Me.Update_DataBASE()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' A StackFrame built inside this method reports this method's own name, which goes
            ' into the message along with the form name.
            Dim sf As New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            ' -------------------------------------------------------------
            Dim TmpStr As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(TmpStr, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + TmpStr)
            Clipboard.Clear()
            Clipboard.SetText(TmpStr)
        End Try
    End Sub
    ''' <summary>
    ''' Pushes the local filling rows for the user's board into the project database in fixed steps.
    ''' Step 0 marks the user's NETWORK_USERS row. Step 1 deletes the project's filling rows for the
    ''' board. Step 2 copies every local filling row into the project database. Step 3 recalculates
    ''' each route that the local rows use. A final update clears the mark. A failure in any step
    ''' jumps to the outer catch, which skips the later steps and clears the mark only if step 0
    ''' completed.
    ''' </summary>
    Public Sub Update_ProjectDb_From_LocalDB()
        ' Set only after the step-0 update runs, so the catch block never clears a mark this call
        ' did not set.
        Dim Nota_Utente_Impostata As Boolean = False
        Try
            ' DoEvents lets the wait cursor and the status label repaint before the long database
            ' work blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()


            MDIParent1.ToolStripStatusLabel14.Visible = True
            MDIParent1.ToolStripStatusLabel14.Text = "   Upload data from Local Filling to Project Filling, please wait ..."
            ' ---------------------------------------------------------------------------------------------
            ' effettua upload LOCAL DATABASE STEP-0 ----------------------------------------------------------
            Dim Sql As String = "UPDATE NETWORK_USERS SET NETWORK_USERS.NETUSER_NOTE = 'UPDATE_DB_PROJECT' WHERE NETWORK_USERS.NETUSER_CODE Like ? AND NETWORK_USERS.NETUSER_DATE like ? AND NETWORK_USERS.NETUSER_TIME like ? ;"
            Dim My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            My_Connection.Open()
            Dim My_COMMAND = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
            Try
                ' The three values fill the ? marks in the order they appear: user name,
                ' registration date, registration time.
                My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_NAME)
                My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_DATE_registation)
                My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_TIME_registation)
                My_COMMAND.ExecuteNonQuery()
                ' The flag is set before Finally closes the connection, so a later failure still
                ' leads the catch block to clear the note.
                Nota_Utente_Impostata = True
            Finally
                My_Connection.Close()
            End Try
            ' ---------------------------------------------------------------------------------------------
            Dim Sql2 As String = Nothing
            ' The board setting holds one or two parts separated by "|". For example, "Q1|M2"
            ' filters on QUADRO_RIFERIMENTO = Q1 and DA_MORSETTIERA = M2, while "Q1" filters on
            ' the panel alone.
            Dim Split_BOARD() As String = Split(My.Settings.User_NETWORK_board, "|")
            If Split_BOARD.Count - 1 > 0 Then
                Sql2 = "WHERE (((TABELLA_CAVI.QUADRO_RIFERIMENTO) = ?) And ((TABELLA_CAVI.DA_MORSETTIERA) = ?)); "
            Else
                Sql2 = "WHERE (((TABELLA_CAVI.QUADRO_RIFERIMENTO) = ?)); "
            End If
            '
            ' STEP-1 delete table in project database revision and table connections
            Sql = "DELETE TABELLA_RIEMPIMENTI.* " _
                & "FROM TABELLA_RIEMPIMENTI RIGHT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO " & Sql2
            Dim My_ConnectionSTEP0 = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            My_ConnectionSTEP0.Open()
            Dim transactionSTEP0 As OleDbTransaction = Nothing
            transactionSTEP0 = My_ConnectionSTEP0.BeginTransaction
            Dim cmdSTEP0 As OleDbCommand = My_ConnectionSTEP0.CreateCommand
            cmdSTEP0.Transaction = transactionSTEP0
            ' The parameters are added in the same order as the ? marks in Sql2. The second one is
            ' added only when Sql2 contains a second ?.
            cmdSTEP0.Parameters.AddWithValue("?", Split_BOARD(0).ToString)
            If Split_BOARD.Count - 1 > 0 Then
                cmdSTEP0.Parameters.AddWithValue("?", Split_BOARD(1).ToString)
            End If
            Try
                cmdSTEP0.CommandText = Sql
                cmdSTEP0.ExecuteNonQuery()
                ' The delete is committed on its own, before the insert runs on a different
                ' connection. A failure in step 2 therefore leaves these rows already deleted.
                transactionSTEP0.Commit()
            Catch ex As Exception
                Try
                    ' If the rollback itself fails, the inner catch shows and logs that error
                    ' together with the query text instead of the step-0 message.
                    transactionSTEP0.Rollback()
                    MsgBox("Error data Upload from Local Filling to Project Filling (step 0), " & vbCrLf & "verify network integrity and Reload Filling with option " & vbCrLf & "L.F. Local Filling active for upload correct data ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Catch ex2 As Exception
                    Dim TmpStr As String = ex2.Message & vbCrLf & "Error data Upload from Local Filling to Project Filling (step 0) - Qry info:" & vbCrLf & Sql
                    MsgBox(TmpStr, MsgBoxStyle.Exclamation)
                    BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + TmpStr)
                End Try
                My_ConnectionSTEP0.Close()
                ' Rethrowing sends control to the outer catch, which stops the upload before step
                ' 2 runs.
                Throw
            End Try
            My_ConnectionSTEP0.Close()
            '
            ' STEP-2 insert table in project database revision and table connections
            '
            Sql = "INSERT INTO [" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";PWD=" & My.Settings.ProjectNAME_ACCDB_PASS & "].TABELLA_RIEMPIMENTI ( REVISIONE_RIEMPIMENTO, CAVO, PERCORSO ) SELECT TABELLA_RIEMPIMENTI.REVISIONE_RIEMPIMENTO, TABELLA_RIEMPIMENTI.CAVO, TABELLA_RIEMPIMENTI.PERCORSO FROM TABELLA_RIEMPIMENTI ORDER BY TABELLA_RIEMPIMENTI.ID; "
            ' The source table in the SELECT is resolved against this connection, which is why it
            ' opens the local filling database and not the project one.
            Dim My_ConnectionSTEP1 = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            My_ConnectionSTEP1.Open()
            Dim transactionSTEP1 As OleDbTransaction = Nothing
            transactionSTEP1 = My_ConnectionSTEP1.BeginTransaction
            Dim cmdSTEP1 As OleDbCommand = My_ConnectionSTEP1.CreateCommand
            cmdSTEP1.Transaction = transactionSTEP1
            Try
                cmdSTEP1.CommandText = Sql
                cmdSTEP1.ExecuteNonQuery()
                transactionSTEP1.Commit()
            Catch ex As Exception
                Try
                    transactionSTEP1.Rollback()
                    MsgBox("Error data Upload from Local Filling to Project Filling (step 1), " & vbCrLf & "verify network integrity and Reload Filling with option " & vbCrLf & "L.F. Local Filling active for upload correct data ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Catch ex2 As Exception
                    Dim TmpStr As String = ex2.Message & vbCrLf & "Error data Upload from Local Filling to Project Filling (step 1) - Qry info:" & vbCrLf & Sql
                    MsgBox(TmpStr, MsgBoxStyle.Exclamation)
                    BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + TmpStr)
                End Try
                My_ConnectionSTEP1.Close()
                Throw
            End Try
            My_ConnectionSTEP1.Close()
            ' ---------------------------------------------------------------------------------------------
            '
            '
            ' STEP-3 ricalcolo riempimento dei percorsi presenti nel Local DATABASE
            Dim TmpData As DataSet
            ' DISTINCT gives each route used by the local rows once, so each route is recalculated
            ' a single time no matter how many cables it carries.
            Sql = "SELECT DISTINCT TABELLA_RIEMPIMENTI.PERCORSO FROM TABELLA_RIEMPIMENTI ORDER BY TABELLA_RIEMPIMENTI.PERCORSO;"

            Dim My_ConnectionSTEP2 = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            My_ConnectionSTEP2.Open()

            TmpData = New DataSet()
            Dim mCmd = New System.Data.OleDb.OleDbDataAdapter(Sql, My_ConnectionSTEP2)
            mCmd.Fill(TmpData, "TMP_TABLE") : TmpData.AcceptChanges()
            My_ConnectionSTEP2.Close()

            Dim INT_PERCORSO As String = Nothing
            Dim INT_RIEMPIMENTO_PERCORSO As String = Nothing
            Dim INT_TIPO_PERCORSO As String = Nothing
            Dim INT_DIMENSIONE_PERCORSO As String = Nothing
            Dim INT_LUNGHEZZA_PERCORSO As String = Nothing
            Dim INT_LIVELLO_PERCORSO As String = Nothing
            '
            If TmpData.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                ' Each route is read from the project database, where step 2 has just added the
                ' new cables. The fill computed later therefore reflects the uploaded rows.
                For i As Integer = 0 To TmpData.Tables("TMP_TABLE").Rows.Count - 1
                    ' The cursor is set again on every pass, because the recalculation or a
                    ' message box during the loop may change it.
                    Me.Cursor = Cursors.WaitCursor
                    ' = matches the route name exactly, even when it holds % or _.
                    Sql = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ?"

                    Dim My_ConnectionSTEP3 = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    My_ConnectionSTEP3.Open()
                    Dim TmpData2 As DataSet = New DataSet()
                    Dim mCmd2 = New System.Data.OleDb.OleDbDataAdapter(Sql, My_ConnectionSTEP3)
                    mCmd2.SelectCommand.Parameters.AddWithValue("?", TmpData.Tables("TMP_TABLE").Rows(i)("PERCORSO").ToString)
                    Try
                        mCmd2.Fill(TmpData2, "TMP_TABLE2")
                    Catch
                        My_ConnectionSTEP3.Close()
                        Throw
                    End Try

                    ' A route that has no row in the project database gets a warning, and the loop
                    ' goes on to the next route.
                    If TmpData2.Tables("TMP_TABLE2").Rows.Count - 1 <> -1 Then
                        INT_PERCORSO = TmpData2.Tables("TMP_TABLE2").Rows(0)("PERCORSO").ToString
                        INT_RIEMPIMENTO_PERCORSO = TmpData2.Tables("TMP_TABLE2").Rows(0)("RIEMPIMENTO_PERCORSO").ToString
                        INT_TIPO_PERCORSO = TmpData2.Tables("TMP_TABLE2").Rows(0)("TIPO_PERCORSO").ToString
                        INT_DIMENSIONE_PERCORSO = TmpData2.Tables("TMP_TABLE2").Rows(0)("DIMENSIONE_PERCORSO").ToString
                        INT_LUNGHEZZA_PERCORSO = TmpData2.Tables("TMP_TABLE2").Rows(0)("LUNGHEZZA_PERCORSO").ToString
                        INT_LIVELLO_PERCORSO = TmpData2.Tables("TMP_TABLE2").Rows(0)("LIVELLO_PERCORSO").ToString

                        ' ricalcolo e aggiornamento riempimento percorso Local Database Project and Project Database
                        Ricalcolo_Riempimento_Percorso_DbProgetto(INT_PERCORSO, INT_RIEMPIMENTO_PERCORSO, INT_TIPO_PERCORSO, INT_DIMENSIONE_PERCORSO, INT_LUNGHEZZA_PERCORSO, INT_LIVELLO_PERCORSO)
                    Else
                        MsgBox("Warning:  cabletray '" & TmpData.Tables("TMP_TABLE").Rows(i)("PERCORSO").ToString & "' not found in this job ...", MsgBoxStyle.Critical, "Pelrerio Info")
                    End If
                    ' The recalculation opens its own connections, so this one only needs to stay
                    ' open until the lookup above is done.
                    My_ConnectionSTEP3.Close()
                Next
            End If
            ' ---------------------------------------------------------------------------------------------
            ' azzeramento nota utente di rete ------------------------------------------------------------
            Sql = "UPDATE NETWORK_USERS SET NETWORK_USERS.NETUSER_NOTE = NULL WHERE NETWORK_USERS.NETUSER_CODE Like ? AND NETWORK_USERS.NETUSER_DATE like ? AND NETWORK_USERS.NETUSER_TIME like ? ;"
            My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            My_Connection.Open()
            Try
                My_COMMAND = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
                My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_NAME)
                My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_DATE_registation)
                My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_TIME_registation)
                My_COMMAND.ExecuteNonQuery()
            Finally
                My_Connection.Close()
            End Try
            ' --------------------------------------------------------------------------------------------
            System.Windows.Forms.Application.DoEvents()
            MDIParent1.ToolStripStatusLabel14.Visible = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            ' -------------------------------------------------------------
            Dim TmpStr As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(TmpStr)
            MsgBox(TmpStr, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & TmpStr)
            ' The clear-up has its own Try, so a second database error is logged but does not hide
            ' the first error, which has already been shown.
            If Nota_Utente_Impostata Then
                Try
                    Azzera_Nota_Utente()
                Catch ex3 As Exception
                    BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ex3.Message)
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Resets NETUSER_NOTE to NULL for the current user's registration row in the project database.
    ''' The parameter order is name, date, time, matching the ? marks. Finally closes the connection
    ''' even when Open or the update throws, and the exception still reaches the caller.
    ''' </summary>
    Private Sub Azzera_Nota_Utente()
        Dim Sql As String = "UPDATE NETWORK_USERS SET NETWORK_USERS.NETUSER_NOTE = NULL WHERE NETWORK_USERS.NETUSER_CODE Like ? AND NETWORK_USERS.NETUSER_DATE like ? AND NETWORK_USERS.NETUSER_TIME like ? ;"
        Dim My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
        Try
            My_Connection.Open()
            Dim My_COMMAND = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
            My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_NAME)
            My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_DATE_registation)
            My_COMMAND.Parameters.AddWithValue("?", My.Settings.User_TIME_registation)
            My_COMMAND.ExecuteNonQuery()
        Finally
            My_Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes a route's fill percentage from the cables that TABELLA_RIEMPIMENTI assigns to it
    ''' in the project database. The same formatted value is written to both the project and the
    ''' local filling copies of TABELLA_PERCORSI. Type "P" divides the summed cable diameters by the
    ''' route dimension. Type "T" compares summed cable cross-sections with a circle derived from
    ''' the dimension. Any other type writes nothing.
    ''' </summary>
    Private Sub Ricalcolo_Riempimento_Percorso_DbProgetto(ByVal Percorso As String, ByVal Riempimento_Percorso As String, ByVal Tipo_Percorso As String, ByVal Dimensione_Percorso As String, ByVal Lunghezza_Percorso As String, ByVal Livello_Percorso As String)
        Try
            ' Only the exact text "0" is caught here. The check comes before the division, so this
            ' value never becomes a zero divisor.
            If Dimensione_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") dimension not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If
            If Lunghezza_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") length not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If

            ' The route name, type, dimension and length must all be non-blank. The fill and level
            ' arguments are not part of this test.
            If Percorso <> "" And Tipo_Percorso <> "" And Dimensione_Percorso <> "" And Lunghezza_Percorso <> "" Then

                If Tipo_Percorso = "P" Then
                    ' ricalcolo superficie punto 1 cavi canale sul riempimento
                    Dim My_Connection As System.Data.OleDb.OleDbConnection
                    Dim TMPDataSet As DataSet

                    Dim SommaDelle_Sezioni As Double = 0
                    Dim Sql As String = "SELECT Sum(TABELLA_CAVI.DIAMETRO_CAVO) AS SommaDiDIAMETRO_CAVO FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"
                    My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    '
                    My_Connection.Open()
                    TMPDataSet = New DataSet()
                    Dim My_COMMAND = New System.Data.OleDb.OleDbDataAdapter(Sql, My_Connection)
                    My_COMMAND.SelectCommand.Parameters.AddWithValue("?", Percorso)
                    My_COMMAND.Fill(TMPDataSet, "TMP_TABLE_P")
                    TMPDataSet.AcceptChanges()
                    My_Connection.Close()
                    ' ---------------------------------------------------------------------------------------------
                    If TMPDataSet.Tables("TMP_TABLE_P").Rows.Count - 1 <> -1 Then
                        ' Val reads the leading number, Format rounds it to two decimals, and the
                        ' resulting string is converted back to Double.
                        SommaDelle_Sezioni = Format(Val(TMPDataSet.Tables("TMP_TABLE_P").Rows(0).Item(0)), "0.00")
                    End If
                    ' ---------------------------------------------------------------------------------------------

                    Riempimento_Percorso = (SommaDelle_Sezioni / Dimensione_Percorso * 100).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    ' The fill value is concatenated into the SQL as a literal. The "0.00" format
                    ' therefore uses the invariant culture, so the decimal separator is a point.
                    Sql = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = " & Riempimento_Percorso & " WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"

                    ' The update is run against the project database and then against the local
                    ' filling database, so both copies hold the same fill value.
                    My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    My_Connection.Open()
                    Dim My_COMMAND_NO_QUERY = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
                    My_COMMAND_NO_QUERY.Parameters.AddWithValue("?", Percorso)
                    My_COMMAND_NO_QUERY.ExecuteNonQuery()
                    My_Connection.Close()

                    Sql = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = " & Riempimento_Percorso & " WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"
                    My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    My_Connection.Open()
                    My_COMMAND_NO_QUERY = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
                    My_COMMAND_NO_QUERY.Parameters.AddWithValue("?", Percorso)
                    My_COMMAND_NO_QUERY.ExecuteNonQuery()
                    My_Connection.Close()
                End If
                If Tipo_Percorso = "T" Then
                    ' ricalcolo analitico della superficie punto 2 riempimento cavi
                    Dim My_Connection As System.Data.OleDb.OleDbConnection
                    Dim TMPDataSet As DataSet

                    Dim SommaDelle_Superfici As Double = 0

                    ' The slash is floating division in Access SQL, so each radius keeps its
                    ' fraction. A diameter of 24 gives 12, and 12*12*3.14 = 452.16.
                    Dim Sql As String = "SELECT Sum(([DIAMETRO_CAVO]/2)*([DIAMETRO_CAVO]/2)*3.14) AS SommaDiSUPERFICI_CAVO " _
                        & " FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"
                    '
                    My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    '
                    My_Connection.Open()
                    TMPDataSet = New DataSet()
                    Dim mCmd = New System.Data.OleDb.OleDbDataAdapter(Sql, My_Connection)
                    mCmd.SelectCommand.Parameters.AddWithValue("?", Percorso)
                    mCmd.Fill(TMPDataSet, "TMP_TABLE_T") : TMPDataSet.AcceptChanges()
                    My_Connection.Close()
                    If TMPDataSet.Tables("TMP_TABLE_T").Rows.Count - 1 <> -1 Then
                        ' Rounds the summed cross-section area to two decimals in the same way as
                        ' the "P" branch.
                        SommaDelle_Superfici = Format(Val(TMPDataSet.Tables("TMP_TABLE_T").Rows(0).Item(0)), "0.00")
                    End If

                    ' Example: a cross-section sum of 452.16 times 1.2739 gives 576.0066. A
                    ' dimension of 100 gives 100 * 0.75 / 2 = 37.5, and 37.5 * 37.5 * 3.14 =
                    ' 4415.625. Dividing and multiplying by 100 gives 13.04.
                    Riempimento_Percorso = (((SommaDelle_Superfici * 1.2739) / (((Dimensione_Percorso * 0.75) / 2) * ((Dimensione_Percorso * 0.75) / 2) * 3.14)) * 100).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)

                    Sql = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = " & Riempimento_Percorso & " WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"

                    ' As in the "P" branch, the same literal update goes to the project database
                    ' first and then to the local filling database.
                    My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    My_Connection.Open()
                    Dim My_COMMAND_NO_QUERY = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
                    My_COMMAND_NO_QUERY.Parameters.AddWithValue("?", Percorso)
                    My_COMMAND_NO_QUERY.ExecuteNonQuery()
                    My_Connection.Close()
                    '
                    Sql = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = " & Riempimento_Percorso & " WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"

                    My_Connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    My_Connection.Open()
                    My_COMMAND_NO_QUERY = New System.Data.OleDb.OleDbCommand(Sql, My_Connection)
                    My_COMMAND_NO_QUERY.Parameters.AddWithValue("?", Percorso)
                    My_COMMAND_NO_QUERY.ExecuteNonQuery()
                    My_Connection.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors here are shown and logged without being rethrown, so the upload loop in
            ' Update_ProjectDb_From_LocalDB goes on to the next route.
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            ' -------------------------------------------------------------
            Dim TmpStr As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(TmpStr, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + TmpStr)
            Clipboard.Clear()
            Clipboard.SetText(TmpStr)
        End Try
    End Sub
End Class
