' Handles editing and display events on a cable-table form that pairs a cable grid (C1TrueDBGrid1)
' with an interconnection grid (C1TrueDBGrid2) and a FlexGrid. Before each column update the
' interconnection row gets the current cable, and optionally a revision value. Before a row is
' committed, the row count is capped against the FlexGrid and the terminal can be checked in the
' database for double use on the same panel and terminal block. Ribbon handlers copy a caption to
' the clipboard, toggle a regex highlight on the cable grid, and return to the full list while
' staying on the same cable. Zoom items keep one check mark among nine and pass a scale factor to
' TORMEDOR_Zoom.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports C1.Win.C1Ribbon
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before an edited cell value is committed to C1TrueDBGrid2. When ToolStripMenuItem10 is
    ''' checked, editing any column except revision, notes or memo stamps the row's revision with
    ''' My.Settings.REV_ti. Editing one of those three leaves the revision as it was.
    ''' ToolStripButton1 is enabled only if both assignments succeed, because an exception jumps to
    ''' Catch first.
    ''' </summary>
    Private Sub C1TrueDBGrid2_BeforeColUpdate1(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid2.BeforeColUpdate
        Try
            If ToolStripMenuItem10.Checked Then

                ' The condition is true only when the current column's DataField is none of the
                ' three names. VB's And evaluates all three tests rather than stopping early.
                If Not C1TrueDBGrid2.Columns.Item(C1TrueDBGrid2.Col).DataField.ToString = "REVISIONE_CONNESSIONE" And _
                        Not C1TrueDBGrid2.Columns.Item(C1TrueDBGrid2.Col).DataField.ToString = "NOTE_CONNESSIONE" And _
                        Not C1TrueDBGrid2.Columns.Item(C1TrueDBGrid2.Col).DataField.ToString = "MEMO_CONNESSIONE" Then

                    C1TrueDBGrid2.Columns.Item("REVISIONE_CONNESSIONE").Value = My.Settings.REV_ti
                End If

            End If

            ' Runs on every column update whatever the menu state, so each edited interconnection
            ' row carries the cable held in My.Settings.USER_CABLE.
            C1TrueDBGrid2.Columns.Item("CAVO").Value = My.Settings.USER_CABLE

            ToolStripButton1.Enabled = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built with no arguments describes the current method, so objMethod.Name
            ' gives this handler's name for the report. The same message, with the form name, goes
            ' to the clipboard for pasting, to a message box and to the event log.
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try

    End Sub

    Private Sub C1TrueDBGrid2_RowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles C1TrueDBGrid2.RowColChange
        ' The FlexGrid row is kept one ahead of the grid row. For example, grid row 4 selects
        ' FlexGrid row 5, but only when the FlexGrid has at least 6 rows. Past the FlexGrid's last
        ' row, its selection is left unchanged.
        If C1TrueDBGrid2.Row + 1 <= C1FlexGrid1.Rows.Count - 1 Then
            C1FlexGrid1.Row = C1TrueDBGrid2.Row + 1
        End If
    End Sub
    ''' <summary>
    ''' Warns when the start terminal of the current interconnection row is already used, in the
    ''' database, by a cable leaving the same panel and terminal block. The panel and block come
    ''' from the cable grid's current row. The check only warns and never cancels the update.
    ''' </summary>
    Private Sub Verifica_MorsettiDoppi_Partenza()

        Try
            ' UCase makes the exemption case-insensitive, so "pe" matches "PE". Listed names,
            ' including empty, one-space, two-space and "..", return without querying. A value of
            ' three spaces is not in the list and is still checked.
            Select Case UCase(C1TrueDBGrid2.Columns.Item("PARTENZA_CONNESSIONE").Value.ToString)
                Case "PE", "GND", "SH", "", " ", "  ", "L1", "L2", "L3", "U", "V", "W", "L", "N", "U1", "V1", "W1", ".."

                    Exit Sub

            End Select

            ' The WHERE clause filters on an interconnection column, so cables with no matching
            ' interconnection row drop out despite the LEFT JOIN.
            Dim strSQL As String = "SELECT TABELLA_CAVI.CAVO, TABELLA_CAVI.DA_QUADRO, TABELLA_CAVI.DA_MORSETTIERA, TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE FROM TABELLA_CAVI LEFT JOIN TABELLA_INTERCONNESSIONI ON TABELLA_CAVI.CAVO = TABELLA_INTERCONNESSIONI.CAVO " & _
                        "WHERE (((TABELLA_CAVI.DA_QUADRO)=?) AND ((TABELLA_CAVI.DA_MORSETTIERA)=?) AND ((TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE)=?)); "

            Dim MyConnection As OleDbConnection
            Dim MyDataset As DataSet
            'Open the connection.
            MyConnection = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            MyConnection.Open()
            Try
                'Retrieve the information from the database.
                MyDataset = New DataSet
                Dim SQLDataApt As OleDbDataAdapter
                SQLDataApt = New OleDbDataAdapter(strSQL, MyConnection)
                ' OleDb binds "?" parameters by position, so these three AddWithValue calls must
                ' stay in the same order as the placeholders: panel, terminal block, terminal.
                SQLDataApt.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1.Columns.Item("DA_QUADRO").Value.ToString)
                SQLDataApt.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1.Columns.Item("DA_MORSETTIERA").Value.ToString)
                SQLDataApt.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid2.Columns.Item("PARTENZA_CONNESSIONE").Value.ToString)

                SQLDataApt.Fill(MyDataset, "TMP_TABLE")

                ' AcceptChanges marks the filled rows unchanged. The dataset is only read
                ' afterwards.
                MyDataset.AcceptChanges()
            Finally
                ' The connection closes even when Fill throws. The exception then reaches the
                ' outer Catch, and no warning is shown.
                MyConnection.Close() 'Close the connection.
            End Try

            Dim ij As Integer
            ' The test is true when at least one row came back.
            If MyDataset.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                Dim sttrr As String
                sttrr = Nothing
                For ij = 0 To MyDataset.Tables("TMP_TABLE").Rows.Count - 1
                    ' sttrr starts as Nothing, which VB string concatenation treats as empty. Two
                    ' matches A and B give "Cable: A", a line break, "Cable: B" and a final line
                    ' break.
                    sttrr = sttrr + "Cable: " + MyDataset.Tables("TMP_TABLE").Rows(ij).Item("CAVO").ToString & vbCrLf
                Next
                MsgBox("WARNING: double interconnection present FROM terminal !" & vbCrLf & sttrr & "Terminal: " + C1TrueDBGrid2.Columns.Item("PARTENZA_CONNESSIONE").Value.ToString, MsgBoxStyle.Exclamation, "Pelrerio Info")

            End If


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try

    End Sub
    ''' <summary>
    ''' Mirror of the start check for the arrival end. It uses A_QUADRO, A_MORSETTIERA and
    ''' ARRIVO_CONNESSIONE with the same exemption list, query shape, parameter order and
    ''' warning-only result.
    ''' </summary>
    Private Sub Verifica_MorsettiDoppi_Arrivo()

        Try

            Select Case UCase(C1TrueDBGrid2.Columns.Item("ARRIVO_CONNESSIONE").Value.ToString)
                Case "PE", "GND", "SH", "", " ", "  ", "L1", "L2", "L3", "U", "V", "W", "L", "N", "U1", "V1", "W1", ".."


                    Exit Sub
            End Select

            Dim strSQL As String = "SELECT TABELLA_CAVI.CAVO, TABELLA_CAVI.A_QUADRO, TABELLA_CAVI.A_MORSETTIERA, TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE FROM TABELLA_CAVI LEFT JOIN TABELLA_INTERCONNESSIONI ON TABELLA_CAVI.CAVO = TABELLA_INTERCONNESSIONI.CAVO " & _
                        "WHERE (((TABELLA_CAVI.A_QUADRO)=?) AND ((TABELLA_CAVI.A_MORSETTIERA)=?) AND ((TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE)=?)); "

            Dim MyConnection As OleDbConnection
            Dim MyDataset As DataSet
            'Open the connection.
            MyConnection = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            MyConnection.Open()
            Try
                'Retrieve the information from the database.
                MyDataset = New DataSet
                Dim SQLDataApt As OleDbDataAdapter
                SQLDataApt = New OleDbDataAdapter(strSQL, MyConnection)
                SQLDataApt.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1.Columns.Item("A_QUADRO").Value.ToString)
                SQLDataApt.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1.Columns.Item("A_MORSETTIERA").Value.ToString)
                ' The third placeholder takes the arrival terminal, so this must stay the last
                ' parameter added.
                SQLDataApt.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid2.Columns.Item("ARRIVO_CONNESSIONE").Value.ToString)

                SQLDataApt.Fill(MyDataset, "TMP_TABLE")

                MyDataset.AcceptChanges()
            Finally
                MyConnection.Close() 'Close the connection.
            End Try

            Dim ij As Integer
            If MyDataset.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                Dim sttrr As String
                sttrr = Nothing
                For ij = 0 To MyDataset.Tables("TMP_TABLE").Rows.Count - 1
                    sttrr = sttrr + "Cable: " + MyDataset.Tables("TMP_TABLE").Rows(ij).Item("CAVO").ToString & vbCrLf
                Next
                ' The warning lists every matching cable and then the terminal, and the update
                ' goes ahead.
                MsgBox("WARNING: double interconnection present TO terminal !" & vbCrLf & sttrr & "Terminal: " + C1TrueDBGrid2.Columns.Item("ARRIVO_CONNESSIONE").Value.ToString, MsgBoxStyle.Exclamation, "Pelrerio Info")


            End If



        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try

    End Sub
    ''' <summary>
    ''' Runs before an interconnection row is committed. Load_DataBASE_WIRE is called first on every
    ''' update. If the grid holds more rows than the FlexGrid, the update is cancelled.
    ''' </summary>
    Private Sub C1TrueDBGrid2_BeforeUpdate(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles C1TrueDBGrid2.BeforeUpdate

        Try
            Load_DataBASE_WIRE()
            ' Both counts have one subtracted, so this is simply grid rows greater than FlexGrid
            ' rows. With 11 FlexGrid rows, 12 grid rows cancel the update and 11 do not.
            If C1TrueDBGrid2.Splits(0).Rows.Count - 1 > C1FlexGrid1.Rows.Count - 1 Then
                MsgBox("Interconnections over the maximum number ...", vbExclamation, "Pelrerio Info")
                ' Setting e.Cancel stops the commit, and Exit Sub skips the add-new and duplicate
                ' checks.
                e.Cancel = True
                Exit Sub
            End If
            ' When the current row index equals the FlexGrid's last index, adding is switched off
            ' so no further rows can be appended.
            If C1TrueDBGrid2.AllowAddNew And C1TrueDBGrid2.Row = C1FlexGrid1.Rows.Count - 1 Then
                C1TrueDBGrid2.AllowAddNew = False
            End If
            ' Duplicate checks are skipped while the import function setting is on and run only
            ' when ToolStripMenuItem12 is checked. They are chosen by column position: 3 for start
            ' and 4 for arrival. Reordering the grid's columns changes which check runs.
            If My.Settings.Funzione_Importazione_Connessioni_ATTIVA = False Then
                If ToolStripMenuItem12.Checked Then
                    If C1TrueDBGrid2.Col = 3 Then
                        Verifica_MorsettiDoppi_Partenza()
                    End If
                    If C1TrueDBGrid2.Col = 4 Then
                        Verifica_MorsettiDoppi_Arrivo()
                    End If
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try


    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    ''' <summary>
    ''' Copies the button's caption to the clipboard. An empty caption leaves the clipboard cleared.
    ''' </summary>
    Private Sub RibbonButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton4.Click
        Try
            Clipboard.Clear()
            If RibbonButton4.Text <> "" Then Clipboard.SetText(RibbonButton4.Text)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try
    End Sub

    ''' <summary>
    ''' Pressed, it highlights cable-grid cells matching the current cell's value in bold black on
    ''' yellow: only column 0 when that is the current column, otherwise the whole grid. Released,
    ''' it clears the highlight and restores the green marker on column 2.
    ''' </summary>
    Private Sub RibbonToggleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonToggleButton2.Click
        Try
            If RibbonToggleButton2.Pressed Then
                ' Clears earlier styles on columns 0 and 2, including the green "C.Evo" marker,
                ' before the yellow one is added.
                C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)
                Dim open As New Style
                Dim F1 As Font = New Font(open.Font, FontStyle.Bold)
                open.Font = F1

                open.BackColor = Color.Yellow
                open.ForeColor = Color.Black

                Dim parola As String = Nothing
                ' These five characters are wrapped in brackets so the regex matches them
                ' literally, and no other characters are escaped. For example, "-X1(2)" becomes
                ' "[-]X1[(]2[)]". The pattern is unanchored, so "X1" also highlights cells
                ' containing "X10".
                parola = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                parola = Replace(parola, "+", "[+]")
                parola = Replace(parola, "-", "[-]")
                parola = Replace(parola, "(", "[(]")
                parola = Replace(parola, ")", "[)]")
                parola = Replace(parola, ".", "[\.]")
                If C1TrueDBGrid1.Col = 0 Then
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).AddRegexCellStyle(CellStyleFlag.AllCells, open, parola)
                    C1TrueDBGrid1.Refresh()
                Else
                    C1TrueDBGrid1.AddRegexCellStyle(CellStyleFlag.AllCells, open, parola)
                    C1TrueDBGrid1.Refresh()
                End If
                ' The caption shows the value before escaping, prefixed with "M.: ".
                RibbonToggleButton2.Text = "M.: " + C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
            Else


                ' Both the column-0 style and the grid-wide style are cleared, because the pressed
                ' branch may have set either one.
                C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)


                Dim open As New Style
                Dim F1 As Font = New Font(open.Font, FontStyle.Bold)
                open.Font = F1

                open.BackColor = Color.LimeGreen
                open.ForeColor = Color.Black

                ' Here the dot in "C.Evo" is not escaped, so it matches any single character in
                ' that position.
                C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, open, "C.Evo")
                C1TrueDBGrid1.Refresh()

                RibbonToggleButton2.Text = "Marker"

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the full list and stays on the same cable. The cable value is read before the
    ''' view-all handler runs, and Ricerca_CAVO's result with that value becomes the new row index.
    ''' </summary>
    Private Sub RibbonButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton23.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim Ctmp As String = C1TrueDBGrid1.Columns.Item("cavo").Value.ToString
            ViewAllToolStripMenuItem_Click(sender, e)

            C1TrueDBGrid1.Row = Ricerca_CAVO(Ctmp)

            ' The Catch block also resets the cursor, so the wait cursor is cleared on both paths.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim objStCurr As New System.Diagnostics.StackFrame
            Dim objMethod As System.Reflection.MethodBase = _
                        objStCurr.GetMethod
            Dim s As String = ex.Message & _
                              vbCrLf & _
                              "(" & Name & " - " & objMethod.Name & ")"
            Clipboard.SetText(s)
            MsgBox(s, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & s)
        End Try
    End Sub

    'SCALA
    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        ' Each of the nine zoom handlers checks its own item, unchecks the other eight and passes
        ' its factor. 0.5 here is the smallest factor in the set.
        Zoom50.Checked = True
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(0.5)
    End Sub

    ''' <summary>
    ''' Same pattern: the 60% item passes 0.6.
    ''' </summary>
    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom60.Click
        Zoom50.Checked = False
        Zoom60.Checked = True
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(0.6)
    End Sub

    ''' <summary>
    ''' The 70% item passes 0.7.
    ''' </summary>
    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom70.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = True
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(0.7)
    End Sub

    ''' <summary>
    ''' The 80% item passes 0.8.
    ''' </summary>
    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom80.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = True
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(0.8)
    End Sub

    ''' <summary>
    ''' The 90% item passes 0.9.
    ''' </summary>
    Private Sub ToolStripMenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom90.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = True
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(0.9)
    End Sub

    ''' <summary>
    ''' The 100% item passes 1.0.
    ''' </summary>
    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = True
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(1.0)
    End Sub

    ''' <summary>
    ''' The 120% item passes 1.2.
    ''' </summary>
    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom120.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = True
        Zoom150.Checked = False
        Zoom200.Checked = False
        TORMEDOR_Zoom(1.2)
    End Sub

    ''' <summary>
    ''' The 150% item passes 1.5.
    ''' </summary>
    Private Sub ToolStripMenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom150.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = True
        Zoom200.Checked = False
        TORMEDOR_Zoom(1.5)
    End Sub

    ''' <summary>
    ''' The 200% item passes 2.0, the largest factor in the set. Adding a new zoom level means
    ''' unchecking it in all nine existing handlers as well.
    ''' </summary>
    Private Sub ToolStripMenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom200.Click
        Zoom50.Checked = False
        Zoom60.Checked = False
        Zoom70.Checked = False
        Zoom80.Checked = False
        Zoom90.Checked = False
        Zoom100.Checked = False
        Zoom120.Checked = False
        Zoom150.Checked = False
        Zoom200.Checked = True
        TORMEDOR_Zoom(2.0)
    End Sub

End Class
