' Partial form code that recalculates the filling of cable trays, switches the zoom level and
' lists the cables routed in one tray. The recalculation saves pending edits, then loads only the
' TABELLA_PERCORSI rows whose MARKER is set and calls Ricalcolo_Riempimento_Percorso once per grid
' row. It then clears every MARKER in the database, reloads the whole table and puts the cursor
' back on the tray that was current before. My.Settings.USER_CABLETRAY carries that tray name
' across the two reloads. The zoom items act as a radio group feeding a scale factor to BGA_Zoom,
' and the cable list queries TABELLA_RIEMPIMENTI by the PERCORSO of the current grid row.
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo_PERCORSI
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Try

            ' DoEvents lets the menu close and the form repaint before the long work starts.
            Application.DoEvents()
            ProgressBar1.Visible = True
            Update_DataBASE() '<------ salvataggio delle eventuali modifiche prima di procedere al ricalcolo 


            Me.Cursor = Cursors.WaitCursor
            ' The current tray is remembered before the grid is loaded with the marked subset, so
            ' that it can be found again after the full reload further down.
            My.Settings.USER_CABLETRAY = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
            ' Only rows flagged by MARKER are recalculated, so unflagged trays are neither visited
            ' nor counted in the progress bar.
            Dim MySQL_SELECT = "SELECT * FROM TABELLA_PERCORSI WHERE MARKER LIKE TRUE ORDER BY PERCORSO "
            Load_DataBASE(MySQL_SELECT)
            Application.DoEvents()
            C1TrueDBGrid1.Refresh()
            Me.Cursor = Cursors.WaitCursor

            ' The test is the same as Count > 0. With zero marked rows the loop is skipped, but
            ' the MARKER reset and the reload below still run.
            If C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then

                ProgressBar1.Visible = True
                ' Maximum is the last row index, so the bar is full on the final pass. For
                ' example, 5 rows give Maximum 4, and Value runs from 0 to 4.
                ProgressBar1.Maximum = C1TrueDBGrid1.Splits(0).Rows.Count - 1
                ProgressBar1.Minimum = 0
                ProgressBar1.Step = 1

                For iRiga As Integer = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1

                    ' The six column values of row iRiga are read as strings. TIPO_PERCORSO is
                    ' upper-cased before it is handed to the recalculation.
                    Dim MyCABLETRAY As String = C1TrueDBGrid1.Item(iRiga, "PERCORSO").ToString
                    Dim MyFILLING As String = C1TrueDBGrid1.Item(iRiga, "RIEMPIMENTO_PERCORSO").ToString
                    Dim MyTYPE As String = C1TrueDBGrid1.Item(iRiga, "TIPO_PERCORSO").ToString.ToUpper()
                    Dim MyDIMENSIONE_PERCORSO As String = C1TrueDBGrid1.Item(iRiga, "DIMENSIONE_PERCORSO").ToString
                    Dim MyLUNGHEZZE_PERCORSO As String = C1TrueDBGrid1.Item(iRiga, "LUNGHEZZA_PERCORSO").ToString
                    Dim MyLIVELLI_PERCORSO As String = C1TrueDBGrid1.Item(iRiga, "LIVELLO_PERCORSO").ToString

                    Ricalcolo_Riempimento_Percorso(MyCABLETRAY, MyFILLING, MyTYPE, MyDIMENSIONE_PERCORSO, MyLUNGHEZZE_PERCORSO, MyLIVELLI_PERCORSO)


                    ProgressBar1.Value = iRiga

                Next
            End If
            ProgressBar1.Visible = False

            ' The flags are cleared only after the loop ends normally. If a row throws, control
            ' jumps to Catch, this statement never runs, and every marked row stays marked for the
            ' next run.
            Dim Mysql = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = FALSE WHERE (((TABELLA_PERCORSI.MARKER)=TRUE)); "
            Dim m_OleDbConnectionX As OleDb.OleDbConnection = Nothing
            ' The same setting that selects the connection string here decides which database the
            ' MARKER reset is applied to.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                m_OleDbConnectionX = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                m_OleDbConnectionX = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If
            m_OleDbConnectionX.Open()
            ' Finally closes the connection even when ExecuteNonQuery fails. The exception still
            ' reaches the outer Catch and is reported there.
            Try
                Dim m_cmdX As New OleDb.OleDbCommand(Mysql, m_OleDbConnectionX)
                m_cmdX.ExecuteNonQuery()
            Finally
                m_OleDbConnectionX.Close()
            End Try
            ' The grid is reloaded without the MARKER filter. Ricerca_PERCORSO then turns the
            ' remembered tray name into the row index that becomes current.
            MySQL_SELECT = "SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO "
            Load_DataBASE(MySQL_SELECT)
            C1TrueDBGrid1.Row = Ricerca_PERCORSO(My.Settings.USER_CABLETRAY)
            MsgBox("Filling ricalculation successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim st As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim sMsg As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & st.Name & ")"
            MsgBox(sMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & sMsg)
            Clipboard.Clear()
            Clipboard.SetText(sMsg)
        End Try
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub



    ''' <summary>
    ''' Each zoom handler unchecks all nine items, checks its own and passes its factor to BGA_Zoom,
    ''' so exactly one item stays checked. Here 100% becomes 1.
    ''' </summary>
    Private Sub Zoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = True
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            Call BGA_Zoom(1)
        Catch ex As Exception
            ' Zoom errors only show the bare message and copy it to the clipboard, without
            ' logging.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 50% is passed as 0.5. This handler and its neighbours differ only in which item they check
    ''' and which factor they pass.
    ''' </summary>
    Private Sub Zoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        Try

            Zoom50.Checked = True
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            Call BGA_Zoom(0.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 60% is passed as 0.6.
    ''' </summary>
    Private Sub Zoom60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom60.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = True
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            Call BGA_Zoom(0.6)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 70% is passed as 0.7.
    ''' </summary>
    Private Sub Zoom70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom70.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = True
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            Call BGA_Zoom(0.7)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 80% is passed as 0.8.
    ''' </summary>
    Private Sub Zoom80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom80.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = True
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            Call BGA_Zoom(0.8)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 90% is passed as 0.9.
    ''' </summary>
    Private Sub Zoom90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom90.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = True
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            Call BGA_Zoom(0.9)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 120% is passed as 1.2, enlarging rather than shrinking.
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
            Call BGA_Zoom(1.2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 150% is passed as 1.5.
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
            Call BGA_Zoom(1.5)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 200% is passed as 2.0, the largest factor offered.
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
            Call BGA_Zoom(2.0)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with the CAVO values of every TABELLA_RIEMPIMENTI row whose PERCORSO equals
    ''' the tray in the current grid row, sorted by CAVO.
    ''' </summary>
    Private Sub C1Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button4.Click
        ' The connection is declared outside Try so that Catch can close it if the failure happens
        ' after it was opened.
        Dim m_OleDbConnection As OleDb.OleDbConnection = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The value is read from whatever row is current in the grid, so the list follows the
            ' user's selection at the moment of the click.
            Dim MyCT = C1TrueDBGrid1.Item(C1TrueDBGrid1.Row, "PERCORSO".ToString)
            ' The question mark is a positional OleDb parameter. OleDb binds parameters by order,
            ' so the name given to AddWithValue below has no effect on matching.
            Dim MySQL_SELECT = "SELECT * FROM TABELLA_RIEMPIMENTI WHERE(((TABELLA_RIEMPIMENTI.PERCORSO) =  ? )) ORDER BY CAVO; "

            Dim m_DataSet As DataSet = Nothing
            m_OleDbConnection = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            m_OleDbConnection.Open()
            m_DataSet = New DataSet
            Dim m_OleDbDataAdapter As New OleDb.OleDbDataAdapter(MySQL_SELECT, m_OleDbConnection)
            ' Binding the tray name as a parameter keeps quotes or other characters in the name
            ' from altering the SQL text.
            m_OleDbDataAdapter.SelectCommand.Parameters.AddWithValue("@PERCORSO", Convert.ToString(MyCT))
            m_OleDbDataAdapter.Fill(m_DataSet, "TMP_TABLE")
            ' The list is emptied before the query result is checked, so a tray with no cables
            ' leaves it blank rather than showing the previous tray's cables.
            ListBox1.Items.Clear()
            If m_DataSet.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                For iRig = 0 To m_DataSet.Tables("TMP_TABLE").Rows.Count - 1
                    ListBox1.Items.Add(m_DataSet.Tables("TMP_TABLE").Rows(iRig).Item("CAVO").ToString)
                Next
                ' The first cable is selected only when at least one row came back. Setting
                ' SelectedIndex with an empty list would throw.
                ListBox1.SelectedIndex = 0
            End If
            ' On the success path the connection is closed here. On failure, Catch closes it
            ' instead.
            m_OleDbConnection.Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            If m_OleDbConnection IsNot Nothing Then m_OleDbConnection.Close()
            Me.Cursor = Cursors.Default
            Dim st As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod
            Dim sMsg As String = ex.Message & vbNewLine & "(" & Me.Name & " - " & st.Name & ")"
            MsgBox(sMsg, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call RegistrazioneEVENTO("Error: " & sMsg)
            Clipboard.Clear()
            Clipboard.SetText(sMsg)
        End Try
    End Sub
End Class
