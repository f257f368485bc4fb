' Event handlers for a form with two ComponentOne grids: C1TrueDBGrid1 lists the TABELLA_CAVI rows
' returned by the query passed to Load_DataBASE, and C1TrueDBGrid2 lists the TABELLA_RIEMPIMENTI
' rows whose CAVO matches the current row of the first grid. F3 and F4 rebuild the first query
' from user text, and the ORDER BY comes from QRY_STRING_Order, which the ribbon combo box sets.
' Navigation keys and mouse clicks reload the second grid. The removal menu items delete rows from
' the second grid and then either recalculate or mark the matching PERCORSO record through the
' PRJ_Tabella_RIEMPIMENTIevo_PERCORSI form, before RICALCOLO_LUNGHEZZA_CAVO runs for the current
' CAVO. Every handler catches its own errors with the same report-and-log block.
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports System.Management
Imports CrystalDecisions.CrystalReports.Engine
Imports C1.C1Excel
Imports System

Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles F3 (filter on the current column), F4 (search every column) and Shift+Escape; F3 and
    ''' F4 are ignored while Alt is held. Both searches first call
    ''' Verifica_Modifiche_DataBASE_RIEMPIMENTI and Verifica_Modifiche_DataBASE_CAVI, so pending
    ''' edits are dealt with before the grids are reloaded.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            Dim FIND_TEXT As String
            Dim FIELD_TEXT As String
            Dim FIELD_NAME As String
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                Verifica_Modifiche_DataBASE_RIEMPIMENTI()
                Verifica_Modifiche_DataBASE_CAVI()
                ' The current cell value becomes the default text of the InputBox, so accepting it
                ' unchanged finds rows with the same value. The DataField is inserted into the
                ' WHERE clause as the column name.
                FIELD_TEXT = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                FIELD_NAME = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim FIND_COLUMN As Integer = C1TrueDBGrid1.Col
                FIND_TEXT = InputBox("Enter text to search for in the current field." & vbCrLf &
                                     vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf &
                                     vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf &
                                     vbCrLf, "Pelrerio Info", FIELD_TEXT, -1, -1)
                ' '*' becomes '%', the LIKE wildcard for this OLE DB query: "AB*" gives "AB%". A
                ' lone "*" gives "%", which matches every row, so the only effect is a re-sort by
                ' QRY_STRING_Order.
                FIND_TEXT = Replace(FIND_TEXT, "*", "%")
                ' In Visual Basic a string compared with Nothing counts as empty. A cancelled or
                ' blank InputBox returns an empty string, so the handler exits here without
                ' querying.
                If FIND_TEXT = Nothing Then
                    Exit Sub
                End If
                ' Doubling single quotes keeps the text inside the SQL literal: "D'A%" becomes
                ' "D''A%".
                FIND_TEXT = Replace(FIND_TEXT, "'", "''")
                ' The wait cursor is reset at the end of this branch or in the Catch block.
                Me.Cursor = Cursors.WaitCursor
                Dim QRY_STRING_Project As String
                QRY_STRING_Project = "SELECT * FROM TABELLA_CAVI "
                ' Every cable query built in this handler starts by excluding CODICE_CAVO values
                ' that begin with BRIDGE.
                QRY_STRING_Project = QRY_STRING_Project & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "
                ' In the network version the rows are narrowed to the user's board.
                ' User_NETWORK_board holds one value, or two values separated by "|". "Q1|M2"
                ' splits into two parts (Count-1 = 1 > 0), so Q1 filters QUADRO_RIFERIMENTO and M2
                ' filters DA_MORSETTIERA. "Q1" alone gives Count-1 = 0, so the whole setting
                ' filters QUADRO_RIFERIMENTO. Any parts after the second are ignored.
                If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                    Dim Splitted_User_board_SETTING As String()
                    Splitted_User_board_SETTING = Split(My.Settings.User_NETWORK_board, "|")
                    If Splitted_User_board_SETTING.Count - 1 > 0 Then
                        QRY_STRING_Project = QRY_STRING_Project & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE " & "'" & Replace(Splitted_User_board_SETTING(0).ToString, "'", "''") & "'" & " AND TABELLA_CAVI.DA_MORSETTIERA LIKE " & "'" & Replace(Splitted_User_board_SETTING(1).ToString, "'", "''") & "'" & " "
                    Else
                        QRY_STRING_Project = QRY_STRING_Project & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE " & "'" & Replace(My.Settings.User_NETWORK_board, "'", "''") & "'" & " "
                    End If
                End If
                ' The field condition is appended after the board conditions. The sort order is
                ' whatever the combo box last stored in QRY_STRING_Order.
                QRY_STRING_Project = QRY_STRING_Project & "AND " & FIELD_NAME & " Like " & "'" & FIND_TEXT & "'" & " "
                QRY_STRING_Project = QRY_STRING_Project & "ORDER BY " & QRY_STRING_Order
                ' Order of steps: reload the cable rows, run Update_DataBASE_RIEMPIMENTI, reload
                ' the fill rows for the CAVO that is now current in C1TrueDBGrid1, then refresh
                ' the grids with Aggiorna_Dati_Griglia.
                Load_DataBASE(QRY_STRING_Project)
                Update_DataBASE_RIEMPIMENTI()
                Dim QRY_STRING_Riempimenti As String
                ' Fill rows are matched on the CAVO value of the current cable row and sorted by
                ' ID. The value is quote-escaped the same way as the search text.
                QRY_STRING_Riempimenti = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = " & "'" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "'" & " ORDER BY ID "
                Load_DataBASE_RIEMPIMENTI(QRY_STRING_Riempimenti)
                Aggiorna_Dati_Griglia()
                Me.Cursor = Cursors.Default
            End If
            ' F4 searches every grid column at once. In the network version it shows a message and
            ' stops, and the query it builds has no board restriction.
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                Verifica_Modifiche_DataBASE_RIEMPIMENTI()
                Verifica_Modifiche_DataBASE_CAVI()
                If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                    MsgBox("Filter active only in single user session ...", vbInformation, "Pelrerio Info")
                    Exit Sub
                End If
                FIELD_TEXT = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                FIELD_NAME = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim FIND_COLUMN As Integer = C1TrueDBGrid1.Col
                FIND_TEXT = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf &
                                     vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf &
                                     vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf &
                                     vbCrLf, "Pelrerio Info", FIELD_TEXT, -1, -1)
                ' Same wildcard mapping, cancel check and quote escaping as in F3.
                FIND_TEXT = Replace(FIND_TEXT, "*", "%")
                If FIND_TEXT = Nothing Then
                    Exit Sub
                End If
                FIND_TEXT = Replace(FIND_TEXT, "'", "''")
                Dim QRY_STRING_Project As String
                QRY_STRING_Project = "SELECT * FROM TABELLA_CAVI "
                ' The bracket opened here groups all the OR terms built below into one condition.
                ' That condition is then combined by AND with the BRIDGE exclusion.
                QRY_STRING_Project = QRY_STRING_Project & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' AND ("
                Dim QRY_STRING_Riempimenti As String
                ' QRY_STRING_Riempimenti is used here to collect the OR clause. It starts as
                ' Nothing, which the & operator treats as an empty string.
                QRY_STRING_Riempimenti = Nothing
                For N_Rows As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                    ' Every column except the last gets a trailing OR, and the last closes the bracket
                    ' opened after the BRIDGE filter. With columns A, B, C the text is
                    ' "TABELLA_CAVI.A LIKE 'x' OR TABELLA_CAVI.B LIKE 'x' OR TABELLA_CAVI.C LIKE 'x') ".
                    If N_Rows = C1TrueDBGrid1.Columns.Count - 1 Then
                        QRY_STRING_Riempimenti = QRY_STRING_Riempimenti & "TABELLA_CAVI." & C1TrueDBGrid1.Columns(N_Rows).DataField.ToString & " LIKE " & "'" & FIND_TEXT & "'" & ") "
                    Else
                        QRY_STRING_Riempimenti = QRY_STRING_Riempimenti & "TABELLA_CAVI." & C1TrueDBGrid1.Columns(N_Rows).DataField.ToString & " LIKE " & "'" & FIND_TEXT & "'" & " " & "OR "
                    End If
                Next
                ' Example with search text "x%" and order "CAVO, DA_QUADRO, A_QUADRO ": "... NOT
                ' LIKE 'BRIDGE%' AND (TABELLA_CAVI.A LIKE 'x%' OR ... ) ORDER BY CAVO, DA_QUADRO,
                ' A_QUADRO ".
                QRY_STRING_Project = QRY_STRING_Project & QRY_STRING_Riempimenti & "ORDER BY " & QRY_STRING_Order
                Load_DataBASE(QRY_STRING_Project)
                Update_DataBASE_RIEMPIMENTI()
                ' QRY_STRING_Project is reused for the fill-row query of the new current CAVO.
                ' Unlike F3, this branch does not change the cursor.
                QRY_STRING_Project = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = " & "'" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "'" & " ORDER BY ID "
                Load_DataBASE_RIEMPIMENTI(QRY_STRING_Project)
                Aggiorna_Dati_Griglia()
            End If
            ' Shift+Escape moves the keyboard focus from the cable grid to the fill grid.
            If e.Shift = True And e.KeyCode = Keys.Escape Then
                C1TrueDBGrid2.Focus()
            End If
        Catch ex As Exception
            ' Shared error block: reset the cursor, then build a message from the exception text,
            ' the form name and the name of this handler. The parameterless StackFrame is the
            ' frame of the current method. The message is placed on the clipboard, shown, and
            ' logged through RegistrazioneEVENTO.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(MsgErrorLocalize)
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse selection is handled in C1TrueDBGrid1_MouseClick. This Click handler has no body.
    ''' </summary>
    Private Sub C1TrueDBGrid1_Click(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.Click
    End Sub

    ''' <summary>
    ''' Runs on KeyUp, after the grid has handled the key, so CAVO is read from the row the user has
    ''' just moved to.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            ' Only these navigation keys trigger the reload. Typing or other keys leave the fill
            ' grid as it is.
            If e.KeyCode = (Keys.Down) Or e.KeyCode = (Keys.Up) Or e.KeyCode = (Keys.PageUp) Or e.KeyCode = (Keys.PageDown) Or e.KeyCode = (Keys.Left) Or e.KeyCode = (Keys.Right) Or e.KeyCode = (Keys.Home) Or e.KeyCode = (Keys.End) Then
                ' Here the grids are refreshed before the fill rows are loaded, the reverse of the
                ' F3 and F4 order.
                Aggiorna_Dati_Griglia()
                Dim QRY_STRING_Riempimenti As String
                QRY_STRING_Riempimenti = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = " & "'" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "'" & " ORDER BY ID "
                Load_DataBASE_RIEMPIMENTI(QRY_STRING_Riempimenti)
                ' After the reload, RibbonButton8 shows the PERCORSO value of the current row of
                ' C1TrueDBGrid2.
                RibbonButton8.Text = C1TrueDBGrid2.Columns("PERCORSO").Value.ToString
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
            Clipboard.Clear()
            Clipboard.SetText(MsgErrorLocalize)
        End Try
    End Sub

    ''' <summary>
    ''' Same refresh as the navigation keys: a click on the cable grid reloads the fill rows for the
    ''' clicked CAVO and updates RibbonButton8.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Dati_Griglia()
            Dim QRY_STRING_Riempimenti As String
            QRY_STRING_Riempimenti = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = " & "'" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "'" & " ORDER BY ID "
            Load_DataBASE_RIEMPIMENTI(QRY_STRING_Riempimenti)
            RibbonButton8.Text = C1TrueDBGrid2.Columns("PERCORSO").Value.ToString
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
            Clipboard.Clear()
            Clipboard.SetText(MsgErrorLocalize)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the contents of C1TrueDBGrid2 through the grid's own ExportTo method.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Try
            C1TrueDBGrid2.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
            Clipboard.Clear()
            Clipboard.SetText(MsgErrorLocalize)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the combo index to the ORDER BY list kept in QRY_STRING_Order. The new order only takes
    ''' effect the next time F3 or F4 builds a query. Index 3, for example, gives "ORDER BY
    ''' DA_QUADRO, CAVO, A_QUADRO". An index outside 0 to 8, such as -1, leaves the previous order
    ''' in place.
    ''' </summary>
    Private Sub RibbonComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RibbonComboBox1.SelectedIndexChanged
        Try
            If RibbonComboBox1.SelectedIndex = 0 Then
                QRY_STRING_Order = "CAVO, DA_QUADRO, A_QUADRO "
            ElseIf RibbonComboBox1.SelectedIndex = 1 Then
                QRY_STRING_Order = "DA_QUADRO, A_QUADRO, CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 2 Then
                QRY_STRING_Order = "A_QUADRO, DA_QUADRO, CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 3 Then
                QRY_STRING_Order = "DA_QUADRO, CAVO, A_QUADRO "
            ElseIf RibbonComboBox1.SelectedIndex = 4 Then
                QRY_STRING_Order = "A_QUADRO, CAVO, DA_QUADRO "
            ElseIf RibbonComboBox1.SelectedIndex = 5 Then
                QRY_STRING_Order = "QUADRO_RIFERIMENTO, CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 6 Then
                QRY_STRING_Order = "CODICE_CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 7 Then
                QRY_STRING_Order = "SEZIONE_CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 8 Then
                QRY_STRING_Order = "TIPO_CAVO "
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            Clipboard.SetText(MsgErrorLocalize)
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current fill row, then updates the PERCORSO it referred to, and finally
    ''' recalculates the length of the current CAVO.
    ''' </summary>
    Private Sub CurrentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CurrentToolStripMenuItem.Click
        Try
            ' DoEvents lets pending window messages run before the wait cursor is set and the work
            ' starts.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' PERCORSO must be read before RemoveAt, because the row is gone afterwards.
            Dim PERCORSO_INPUT As String = C1TrueDBGrid2.Columns("PERCORSO").Value.ToString
            Dim RIEMPIMENTO_PERCORSO As String = Nothing
            Dim TIPO_PERCORSO As String = Nothing
            Dim DIMENSIONE_PERCORSO As String = Nothing
            Dim LUNGHEZZA_PERCORSO As String = Nothing
            Dim LIVELLO_PERCORSO As String = Nothing
            ' The row is removed from BindingSource2 at the grid's current row index.
            ' Update_DataBASE_RIEMPIMENTI saves the deletion before the PERCORSO record is
            ' recalculated or marked.
            BindingSource2.RemoveAt(C1TrueDBGrid2.Row)
            Update_DataBASE_RIEMPIMENTI()
            'Ricalcolo lunghezza cavo
            Dim RECORD_PERCORSO As Integer = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(PERCORSO_INPUT)
            ' CheckBox1 on the PRJ_Tabella_RIEMPIMENTIevo_PERCORSI form chooses between
            ' recalculating now and only setting MARKER.
            If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.CheckBox1.Checked = True Then 'All filling lenght calculation
                If Not (RECORD_PERCORSO = -1) Then
                    ' When the PERCORSO is in that grid, its values are read from the grid row
                    ' rather than from the database.
                    PERCORSO_INPUT = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "PERCORSO").ToString
                    RIEMPIMENTO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "RIEMPIMENTO_PERCORSO").ToString
                    TIPO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "TIPO_PERCORSO").ToString.ToUpper
                    DIMENSIONE_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "DIMENSIONE_PERCORSO").ToString
                    LUNGHEZZA_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "LUNGHEZZA_PERCORSO").ToString
                    LIVELLO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "LIVELLO_PERCORSO").ToString
                    ' The result of Ricalcolo_Riempimento is written into the RIEMPIMENTO_PERCORSO
                    ' cell, and Update_DataBASE on that form saves it.
                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "RIEMPIMENTO_PERCORSO") = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento(PERCORSO_INPUT, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                Else
                    ' When the PERCORSO is not in that grid, the record is read straight from
                    ' TABELLA_PERCORSI. OLE DB binds the ? parameters by position, so "@PERCORSO"
                    ' is only a label.
                    Dim strSelect As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID"
                    Dim OleDbConn As OleDbConnection
                    ' ProjectNAME_NETWORK_LocalFILLING chooses which of the two stored connection
                    ' strings is used for the filling data.
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        OleDbConn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                    Else
                        OleDbConn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    End If
                    Using OleDbConn
                        OleDbConn.Open()
                        Dim MyDataSet As DataSet = New DataSet
                        Dim MyOleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OleDbConn)
                        MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("@PERCORSO", PERCORSO_INPUT)
                        MyOleDbDataAdapter.Fill(MyDataSet, "TMP_TABLE")
                        ' Rows.Count - 1 = -1 means no row was found, and then nothing is
                        ' recalculated. If several rows share this PERCORSO, only the first by ID
                        ' is used.
                        If Not (MyDataSet.Tables("TMP_TABLE").Rows.Count - 1 = -1) Then
                            PERCORSO_INPUT = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("PERCORSO").ToString
                            RIEMPIMENTO_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("RIEMPIMENTO_PERCORSO").ToString
                            TIPO_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("TIPO_PERCORSO").ToString
                            DIMENSIONE_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("DIMENSIONE_PERCORSO").ToString
                            LUNGHEZZA_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("LUNGHEZZA_PERCORSO").ToString
                            LIVELLO_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("LIVELLO_PERCORSO").ToString
                            ' This path calls Ricalcolo_Riempimento_Percorso and writes nothing
                            ' back itself, unlike the grid path above.
                            PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento_Percorso(PERCORSO_INPUT, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                        End If
                        OleDbConn.Close()
                    End Using
                End If
            Else
                ' Without immediate recalculation, the PERCORSO is only flagged with MARKER =
                ' True. When it is in the other form's grid, the grid cell is set,
                ' ToolStripButton1 is enabled there, and Update_DataBASE saves the change.
                If Not (RECORD_PERCORSO = -1) Then
                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "MARKER") = True
                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.ToolStripButton1.Enabled = True
                    PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                Else
                    Dim QRY_STRING_Project As String
                    ' When the PERCORSO is not in that grid, the flag is set with a parameterised
                    ' UPDATE on TABELLA_PERCORSI, using the same connection choice as above.
                    QRY_STRING_Project = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "
                    Dim MyConnectionWORK As OleDbConnection = Nothing
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyConnectionWORK = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                    Else
                        MyConnectionWORK = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                    End If
                    Using MyConnectionWORK
                        MyConnectionWORK.Open()
                        Dim MyCurrent_Cmd = New OleDbCommand(QRY_STRING_Project, MyConnectionWORK)
                        MyCurrent_Cmd.Parameters.AddWithValue("@PERCORSO", PERCORSO_INPUT)
                        MyCurrent_Cmd.ExecuteNonQuery()
                        MyConnectionWORK.Close()
                    End Using
                End If
            End If
            ' Once the PERCORSO has been handled, the length of the CAVO current in C1TrueDBGrid1
            ' is recalculated and the grids are refreshed.
            RICALCOLO_LUNGHEZZA_CAVO(C1TrueDBGrid1.Columns("CAVO").Value.ToString)
            Aggiorna_Dati_Griglia()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
            Clipboard.Clear()
            Clipboard.SetText(MsgErrorLocalize)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the single-row removal sequence of CurrentToolStripMenuItem_Click to every row of
    ''' C1TrueDBGrid2, handling each PERCORSO in turn.
    ''' </summary>
    Private Sub AllCabletrayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllCabletrayToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' A For loop evaluates its upper bound once, so the number of passes is the row count
            ' before any deletion. Each pass moves to the first row and removes it. With three
            ' fill rows, the loop runs three times, and each time it removes whichever row is
            ' first at that moment.
            For n_rows As Integer = 0 To C1TrueDBGrid2.Splits(0).Rows.Count - 1
                C1TrueDBGrid2.MoveFirst()
                Dim PERCORSO_INPUT As String = C1TrueDBGrid2.Columns("PERCORSO").Value.ToString
                Dim RIEMPIMENTO_PERCORSO As String = Nothing
                Dim TIPO_PERCORSO As String = Nothing
                Dim DIMENSIONE_PERCORSO As String = Nothing
                Dim LUNGHEZZA_PERCORSO As String = Nothing
                Dim LIVELLO_PERCORSO As String = Nothing
                ' Each removal is saved through Update_DataBASE_RIEMPIMENTI before its PERCORSO is
                ' processed, so the updates happen one row at a time.
                BindingSource2.RemoveAt(C1TrueDBGrid2.Row)
                Update_DataBASE_RIEMPIMENTI()
                'Ricalcolo lunghezza cavo
                Dim RECORD_PERCORSO As Integer = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(PERCORSO_INPUT)
                ' The same CheckBox1 choice as in the single-row handler is made again for each
                ' removed row: recalculate now, or only set MARKER.
                If PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.CheckBox1.Checked = True Then 'All filling lenght calculation
                    If Not (RECORD_PERCORSO = -1) Then
                        PERCORSO_INPUT = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "PERCORSO").ToString
                        RIEMPIMENTO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "RIEMPIMENTO_PERCORSO").ToString
                        TIPO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "TIPO_PERCORSO").ToString.ToUpper
                        DIMENSIONE_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "DIMENSIONE_PERCORSO").ToString
                        LUNGHEZZA_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "LUNGHEZZA_PERCORSO").ToString
                        LIVELLO_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "LIVELLO_PERCORSO").ToString
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "RIEMPIMENTO_PERCORSO") = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento(PERCORSO_INPUT, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                    Else
                        Dim strSelect As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID"
                        Dim OleDbConn As OleDbConnection
                        If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                            OleDbConn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                        Else
                            OleDbConn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                        End If
                        Using OleDbConn
                            OleDbConn.Open()
                            Dim MyDataSet As DataSet = New DataSet
                            Dim MyOleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(strSelect, OleDbConn)
                            MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("@PERCORSO", PERCORSO_INPUT)
                            MyOleDbDataAdapter.Fill(MyDataSet, "TMP_TABLE")
                            If Not (MyDataSet.Tables("TMP_TABLE").Rows.Count - 1 = -1) Then
                                PERCORSO_INPUT = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("PERCORSO").ToString
                                RIEMPIMENTO_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("RIEMPIMENTO_PERCORSO").ToString
                                TIPO_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("TIPO_PERCORSO").ToString
                                DIMENSIONE_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("DIMENSIONE_PERCORSO").ToString
                                LUNGHEZZA_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("LUNGHEZZA_PERCORSO").ToString
                                LIVELLO_PERCORSO = MyDataSet.Tables("TMP_TABLE").Rows(0).Item("LIVELLO_PERCORSO").ToString
                                PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricalcolo_Riempimento_Percorso(PERCORSO_INPUT, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                            End If
                            OleDbConn.Close()
                        End Using
                    End If
                Else
                    If Not (RECORD_PERCORSO = -1) Then
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(RECORD_PERCORSO, "MARKER") = True
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.ToolStripButton1.Enabled = True
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Update_DataBASE()
                    Else
                        Dim QRY_STRING_Project As String
                        QRY_STRING_Project = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "
                        Dim MyConnectionWORK As OleDbConnection = Nothing
                        If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                            MyConnectionWORK = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
                        Else
                            MyConnectionWORK = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
                        End If
                        Using MyConnectionWORK
                            MyConnectionWORK.Open()
                            Dim MyCurrent_Cmd = New OleDbCommand(QRY_STRING_Project, MyConnectionWORK)
                            MyCurrent_Cmd.Parameters.AddWithValue("@PERCORSO", PERCORSO_INPUT)
                            MyCurrent_Cmd.ExecuteNonQuery()
                            MyConnectionWORK.Close()
                        End Using
                    End If
                End If
            Next
            ' The CAVO length is recalculated once, after every fill row has been processed.
            RICALCOLO_LUNGHEZZA_CAVO(C1TrueDBGrid1.Columns("CAVO").Value.ToString)
            Aggiorna_Dati_Griglia()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame()
            Dim currentMethodName As MethodBase = sf.GetMethod()
            Dim MsgErrorLocalize As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgErrorLocalize, vbCritical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & MsgErrorLocalize)
            Clipboard.Clear()
            Clipboard.SetText(MsgErrorLocalize)
        End Try
    End Sub

End Class
