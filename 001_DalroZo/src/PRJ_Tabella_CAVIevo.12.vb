Imports System.Data.OleDb

''' <summary>
''' The handlers of the items, keys and events of the cable table that no piece held: Save, Exit, Delete,
''' View All, Column Filter, the exports, the Config options, the cable grid's edits and keys, and closing.
''' </summary>
Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

#Region "Comandi senza gestore"
    ''' <summary>Save: cables and interconnections; the list of modified cables is emptied.</summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Cursor = Cursors.WaitCursor
            Update_DataBASE_TC()
            Update_DataBASE_TI()
            ' Both Update_DataBASE calls run before the combo list is emptied and Save is
            ' disabled, so if either write throws, the list stays filled and Save stays enabled
            ' for another try.
            RibbonComboBox3.Items.Clear()
            Aggiorna_Riferimenti_Cavi()
            ToolStripButton1.Enabled = False
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Each Catch in this class follows the same pattern: the message, plus the form name
            ' and the handler name, is copied to the clipboard, shown in a box and logged through
            ' RegistrazioneEVENTO.
            Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame built here describes the current frame, so GetMethod gives the name of
            ' this handler.
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Close raises FormClosed, where the handler below checks for changes, saves the layouts
        ' and logs the working time.
        Close()
    End Sub

    ''' <summary>Delete: the current cable, saved at once, with its fillings and interconnections.</summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Try
            ' Count - 1 = -1 means the binding source is empty, so there is no current cable to
            ' delete.
            If BindingSource1.Count - 1 = -1 Then Exit Sub
            ' The cable code is read before the row is deleted, because once the row is gone the
            ' current row belongs to another cable.
            Dim variabile As String = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            If MessageBox.Show("Do you want to delete current cable ? (" & variabile & ")", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' The grid deletes the row from its bound data, and Update_DataBASE_TC writes that
            ' deletion straight away instead of waiting for Save.
            C1TrueDBGrid1.Delete()
            Update_DataBASE_TC()
            ' Each query opens and closes its own connection. OleDb binds parameters by position,
            ' so the single "?" takes the value added below, and the name "@CAVO" plays no part in
            ' the match.
            For Each QUERY As String In {"DELETE * FROM TABELLA_RIEMPIMENTI WHERE CAVO = ?", "DELETE * FROM TABELLA_INTERCONNESSIONI WHERE CAVO = ?"}
                Dim cn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                cn.Open()
                ' Finally closes the connection even when ExecuteNonQuery throws. The exception
                ' still reaches the outer Catch, and any query left in the loop does not run.
                Try
                    Dim cmd As New OleDbCommand(QUERY, cn)
                    cmd.Parameters.AddWithValue("@CAVO", variabile)
                    cmd.ExecuteNonQuery()
                Finally
                    cn.Close()
                End Try
            Next
            ' The cable read here is the one on the row now current, so the interconnection grid
            ' shows the cable the user lands on, not the deleted one. Single quotes are doubled so
            ' that a quote in the code stays inside the literal.
            Load_DataBASE_TI("Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID ")
            Aggiorna_Visualizzazione_Globale()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>View All: the column filters are cleared and all the cables (or all the bridges) of the
    ''' user's board are reloaded, as at opening.</summary>
    Private Sub ViewAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            ' Pending window messages are processed before the wait cursor is set and the reload
            ' starts.
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            ' The check runs before the filters are cleared and the table is reloaded, so it still
            ' sees the rows as they were edited.
            Verifica_Modifiche_DataBASE()
            ' Each column's filter text is emptied and no longer applied, so the reload is not
            ' narrowed again in the grid.
            For ind = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(ind).FilterText = ""
                C1TrueDBGrid1.Columns(ind).FilterApplyText = False
            Next
            Dim QRY_STRING As String = "SELECT * FROM TABELLA_CAVI "
            ' The toggle picks one of two disjoint sets. For example, a code such as "BRIDGE-01"
            ' matches LIKE 'BRIDGE%' and is shown only while the button is pressed.
            If RibbonToggleButton1.Pressed = True Then
                QRY_STRING = QRY_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
            Else
                QRY_STRING = QRY_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "
            End If
            ' Filtro_Quadro_Rete returns either "" or a clause that starts with "AND " and ends
            ' with a space, so it joins cleanly between the WHERE condition and ORDER BY.
            QRY_STRING = QRY_STRING & Filtro_Quadro_Rete() & "ORDER BY " & QRY_STRING_Order_TabellaCavi
            Load_DataBASE_TC(QRY_STRING)
            Aggiorna_Visualizzazione_Globale()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>In the network version, the condition on the user's board ("board" or "board|terminal strip").</summary>
    Private Function Filtro_Quadro_Rete() As String
        ' In single-user use no board condition is added, and every cable passes.
        If My.Settings.ProjectNAME_NETWORK_VERSION = False Then Return ""
        Dim xx() As String = Split(My.Settings.User_NETWORK_board, "|")
        ' At least two parts means a "|" was present. For "Q1|X2", the clause becomes
        ' QUADRO_RIFERIMENTO LIKE 'Q1' AND DA_MORSETTIERA LIKE 'X2', and any parts after the
        ' second are ignored.
        If xx.Count - 1 > 0 Then
            Return "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & Replace(xx(0), "'", "''") & "' AND TABELLA_CAVI.DA_MORSETTIERA LIKE '" & Replace(xx(1), "'", "''") & "' "
        End If
        ' Without a "|", the whole setting is compared with QUADRO_RIFERIMENTO only.
        Return "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & Replace(My.Settings.User_NETWORK_board, "'", "''") & "' "
    End Function

    ''' <summary>Column Filter: switches the filter drop-downs of every column on, and off again.</summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' The check mark is flipped first, and then every column copies its new state, so the menu
        ' and the columns always agree.
        ToolStripMenuItem1.Checked = Not ToolStripMenuItem1.Checked
        For ind = 0 To C1TrueDBGrid1.Columns.Count - 1
            C1TrueDBGrid1.Columns(ind).FilterDropdown = ToolStripMenuItem1.Checked
            C1TrueDBGrid1.Columns(ind).FilterMultiSelect = ToolStripMenuItem1.Checked
        Next
    End Sub

    ''' <summary>Export to PDF / EXCEL (in the project folder) and Export to ... (a file the user chooses).</summary>
    Private Sub ToolStripMenuItemExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click, ToolStripMenuItem3.Click, ToolStripMenuItem4.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim nome As String = My.Settings.ProjectNAME & " (Project - Table of Cable)"
            ' The clicked item is told apart by reference. The PDF and Excel files go to the
            ' project folder, named "<project> (Project - Table of Cable)" with the matching
            ' extension.
            If sender Is ToolStripMenuItem2 Then
                C1TrueDBGrid1.ExportToPDF(My.Settings.ProjectNAME_FOLDER & "\" & nome & ".pdf")
                MsgBox("Export to PDF: " & nome & ".pdf successfully completed ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            ElseIf sender Is ToolStripMenuItem3 Then
                C1TrueDBGrid1.ExportToExcel(My.Settings.ProjectNAME_FOLDER & "\" & nome & ".xls")
                MsgBox("Export to EXCEL: " & nome & ".xls successfully completed ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Else
                ' ExportTo is called without a path, so the target file is left for the user to
                ' choose.
                C1TrueDBGrid1.ExportTo()
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>CableTray Recalculation on/off; Load switches it off in the network version.</summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' Turning the option off shows a warning; turning it on is silent.
        If ToolStripMenuItem5.Checked Then
            ToolStripMenuItem5.Checked = False
            MsgBox("   ATTENTION ..." & vbCrLf &
                   vbCrLf &
                   "   Function: 'CableTray Recalculation' disabled ..." & vbCrLf & vbCrLf &
                   "   In network version recalculation global filling is disabled automatically ..." & vbCrLf, MsgBoxStyle.Exclamation, "Pelrerio Info")
        Else
            ToolStripMenuItem5.Checked = True
        End If
    End Sub

    ''' <summary>The on/off options of the Config menu that the other pieces read.</summary>
    Private Sub Opzioni_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click, ToolStripMenuItem9.Click, ToolStripMenuItem10.Click, ToolStripMenuItem11.Click, ToolStripMenuItem12.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click, ToolStripMenuItem15.Click
        ' Every listed item only flips its own check mark. Other code reads these marks; for
        ' example, items 9 and 11 drive the revision stamp and the total length in
        ' BeforeColUpdate.
        Dim voce As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        voce.Checked = Not voce.Checked
    End Sub

    ''' <summary>Duplication cable: "Insert after last Cable" or "Search free Cable", one of the two.</summary>
    Private Sub Duplicazione_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click, ToolStripMenuItem18.Click
        ' The two items act as a radio pair: the clicked one is checked and the other is cleared,
        ' so exactly one stays checked.
        ToolStripMenuItem17.Checked = sender Is ToolStripMenuItem17
        ToolStripMenuItem18.Checked = sender Is ToolStripMenuItem18
    End Sub
#End Region

#Region "Gestione tasti e modifiche della griglia cavi"
    ''' <summary>Edits of a cable: the revision is stamped (Aut. Rev. Cable) unless the revision, check or note
    ''' is edited, and the total length follows the initial and final lengths (Aut. Total Cable Length).</summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            ' The field name comes from the current column's DataField, so the rules below follow
            ' the database column whatever the grid caption says.
            Dim campo As String = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
            ' Edits to the revision, check or note columns do not stamp the revision, so setting
            ' these by hand is not overwritten.
            If ToolStripMenuItem9.Checked And campo <> "REVISIONE_CAVO" And campo <> "CHECK_CAVO" And campo <> "NOTE_CAVO" Then
                C1TrueDBGrid1.Columns("REVISIONE_CAVO").Value = My.Settings.REV_tc
            End If
            If ToolStripMenuItem11.Checked And (campo = "LUNGHEZZA_INIZIALE" Or campo = "LUNGHEZZA_FINALE") Then
                ' Val reads the leading number of each text and gives 0 for text that does not
                ' start with a number. For example, an initial length of "2.5", a final length of
                ' "3" and a route length of 10 give a total of 15.5.
                C1TrueDBGrid1.Columns("LUNGHEZZA_TOTALE").Value = Val(C1TrueDBGrid1.Columns("LUNGHEZZA_INIZIALE").Value.ToString) + Val(C1TrueDBGrid1.Columns("LUNGHEZZA_FINALE").Value.ToString) + Calcolo_Lunghezza_Cavo_Percorsi(C1TrueDBGrid1.Columns("CAVO").Value.ToString)
            End If
            ' Any column edit enables Save, and Save disables it again after writing.
            ToolStripButton1.Enabled = True
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>F3 searches the current column, F4 every column (single user only), F6 pastes the copied cable
    ''' code, Shift+Esc goes to the interconnections. '*' stands for any characters.</summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            ' F3 or F4 pressed together with Alt does not search.
            If e.Alt = False And (e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F4) Then
                ' Only F4 is blocked in the network version; F3 still searches, limited to the
                ' user's board.
                If e.KeyCode = Keys.F4 And My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                    MsgBox("Filter active only in single user session ...", vbInformation, "Pelrerio Info")
                    Exit Sub
                End If
                Verifica_Modifiche_DataBASE()
                ' The input box starts with the current cell's value. Cancel or an empty entry
                ' returns an empty string.
                Dim FIND_TEXT As String = InputBox(If(e.KeyCode = Keys.F3, "Enter text to search for in the current field.", "Enter text to search for all in the fields of table current .") & vbCrLf &
                                     vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf &
                                     vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf &
                                     vbCrLf, "Pelrerio Info", C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString, -1, -1)
                ' Each '*' becomes the SQL '%' wildcard, so "W*1" becomes "W%1", and a single "*"
                ' becomes "%", which matches any text. An empty result equals Nothing in a VB
                ' string comparison, so the search stops.
                FIND_TEXT = Replace(FIND_TEXT, "*", "%")
                If FIND_TEXT = Nothing Then Exit Sub
                ' Quotes are doubled after the wildcard swap, so a quote in the search text stays
                ' inside the LIKE literal.
                FIND_TEXT = Replace(FIND_TEXT, "'", "''")
                Cursor = Cursors.WaitCursor

                Dim QRY_STRING As String = "SELECT * FROM TABELLA_CAVI "
                If RibbonToggleButton1.Pressed = True Then
                    QRY_STRING = QRY_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
                Else
                    QRY_STRING = QRY_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "
                End If
                If e.KeyCode = Keys.F3 Then
                    ' F3 adds one LIKE on the current column after the board filter, for example
                    ' "AND TABELLA_CAVI.CAVO Like 'W%1'".
                    QRY_STRING = QRY_STRING & Filtro_Quadro_Rete() & "AND TABELLA_CAVI." & C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString & " Like '" & FIND_TEXT & "' "
                Else
                    Dim campi As New List(Of String)
                    For N_Col As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                        campi.Add("TABELLA_CAVI." & C1TrueDBGrid1.Columns(N_Col).DataField.ToString & " LIKE '" & FIND_TEXT & "'")
                    Next
                    ' F4 joins one LIKE per column with OR inside parentheses, so a match in any
                    ' column is enough while the BRIDGE condition still applies. The board filter
                    ' is not added, but F4 only gets this far in single-user use, where that
                    ' filter is empty anyway.
                    QRY_STRING = QRY_STRING & "AND (" & String.Join(" OR ", campi) & ") "
                End If
                QRY_STRING = QRY_STRING & "ORDER BY " & QRY_STRING_Order_TabellaCavi
                Load_DataBASE_TC(QRY_STRING)
                Aggiorna_Visualizzazione_Globale()
                Cursor = Cursors.Default
            End If
            ' F6 calls the ribbon button's click handler directly, passing the key arguments on as
            ' its EventArgs.
            If e.KeyCode = Keys.F6 Then RibbonButton21_Click(sender, e)
            ' Shift+Esc moves the focus to the interconnection grid.
            If e.Shift = True And e.KeyCode = Keys.Escape Then C1TrueDBGrid2.Focus()
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim methodName As String = (New StackFrame).GetMethod().Name
            Dim str As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & methodName & ")"
            Clipboard.SetText(str)
            MsgBox(str, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & str)
        End Try
    End Sub

    ''' <summary>A move to another cable, by the keys or the mouse, shows that cable's interconnections.</summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        ' KeyUp fires after the move, so the current row is already the new one. Vertical keys can
        ' change the cable and refresh everything, while Left and Right stay on the same row and
        ' only refresh the cable references.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
            Aggiorna_Visualizzazione_Globale()
        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            Aggiorna_Riferimenti_Cavi()
        End If
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        ' The current cable is compared with My.Settings.USER_CABLE. A different cable triggers
        ' the full refresh; the same cable only refreshes the references.
        If C1TrueDBGrid1.Columns("CAVO").Value.ToString <> My.Settings.USER_CABLE Then
            Aggiorna_Visualizzazione_Globale()
        Else
            Aggiorna_Riferimenti_Cavi()
        End If
    End Sub

    ''' <summary>Closing: offers to save, keeps both grid layouts (at 100 % only), logs CLOSE and the working time.</summary>
    Private Sub PRJ_Tabella_CAVIevo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Changes are checked before anything is saved or logged, while the grids still hold
            ' their data.
            Verifica_Modifiche_DataBASE()
            ' The layouts are written to the application folder only at 100 % zoom, so a zoomed
            ' layout never replaces the stored one.
            If Zoom100.Checked = True Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_CAV.Grd-01.xml")
                C1TrueDBGrid2.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_CAV.Grd-02.xml")
            End If
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("CLOSE " + Text)
            ' The start time is parsed from StartUP_Label's text; if that text is not a date,
            ' Date.Parse throws and the Catch below handles it. DateDiff counts whole minute
            ' boundaries, so a start at 10:00 and a close at 11:30 logs 90.
            TORMEDOR_Event_MANAGEMENT.RegistrazioneSTATISTICA(" (" + StartUP_Label.Text + ")-(" + Date.Now.ToString + ")  | Working AREA: " + Text +
                                                         " | Working TIME minutes: " + DateDiff(DateInterval.Minute, Date.Parse(StartUP_Label.Text), Date.Now).ToString)
            ' The form is hidden once the logging is done.
            Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The error handling matches the other handlers, but here the message is shown and
            ' logged before it is copied to the clipboard.
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub
#End Region

End Class
