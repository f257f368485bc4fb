' Drives a form that shows cable work progress in a C1TrueDBGrid. Grid navigation keys and mouse
' clicks call Aggiorna_Dati_Griglia, and the combo box stores the ORDER BY column list in
' QRY_STRING_Order_WorkProgress. Toolbar and menu handlers save pending edits through the BGA
' adapter, highlight matching cells with regex styles, export the grid, reset progress columns by
' direct SQL and then reload with Load_DataBASE, or open the report form. Most handlers share one
' catch block: it restores the cursor, builds a message from the error, form name and method name,
' shows it, logs it through RegistrazioneEVENTO and copies it to the clipboard.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Report


Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

#Region "Data access fields"
    Dim TORMEDOR_dataadapter As OleDb.OleDbDataAdapter
    Dim TORMEDOR_dataset As DataSet
    Dim TORMEDOR_builder As OleDb.OleDbCommandBuilder
#End Region


#Region "DataView Calculation"
    ''' <summary>
    ''' Only navigation keys (arrows, Page Up/Down, Home, End) trigger a refresh, so typing inside a
    ''' cell does not recompute. KeyUp fires after the grid has already moved its current cell, so
    ''' the refresh sees the new position.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try

            If (e.KeyCode = Windows.Forms.Keys.Down) Or (e.KeyCode = Windows.Forms.Keys.Up) Or (e.KeyCode = Windows.Forms.Keys.PageUp) Or (e.KeyCode = Windows.Forms.Keys.PageDown) Or (e.KeyCode = Windows.Forms.Keys.Left) Or (e.KeyCode = Windows.Forms.Keys.Right) Or (e.KeyCode = Windows.Forms.Keys.Home) Or (e.KeyCode = Windows.Forms.Keys.End) Then
                Call Aggiorna_Dati_Griglia()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' A StackFrame built with no arguments describes the current method, so GetMethod.Name
            ' yields this handler's own name, e.g. "C1TrueDBGrid1_KeyUp", which is embedded in the
            ' logged message.
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")

            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)

            ' The message is left on the clipboard so the user can paste it elsewhere; Clear runs
            ' first so no older content remains if SetText fails.
            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub

    ''' <summary>
    ''' Any mouse click in the grid refreshes, including clicks that do not change the current cell.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try

            Call Aggiorna_Dati_Griglia()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")

            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)

            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the selected index (0–5) to a comma-separated column list. The trailing space lets the
    ''' text be concatenated directly into a query. Any other index, such as -1 when nothing is
    ''' selected, leaves the previous order untouched. The handler only stores the string and does
    ''' not reload the grid.
    ''' </summary>
    Private Sub RibbonComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles RibbonComboBox1.SelectedIndexChanged
        Try

            If RibbonComboBox1.SelectedIndex = 0 Then
                QRY_STRING_Order_WorkProgress = "CAVO, DA_QUADRO, A_QUADRO "
            ElseIf RibbonComboBox1.SelectedIndex = 1 Then
                QRY_STRING_Order_WorkProgress = "DA_QUADRO, A_QUADRO, CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 2 Then
                QRY_STRING_Order_WorkProgress = "A_QUADRO, DA_QUADRO, CAVO "
            ElseIf RibbonComboBox1.SelectedIndex = 3 Then
                QRY_STRING_Order_WorkProgress = "DA_QUADRO, CAVO, A_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 4 Then
                QRY_STRING_Order_WorkProgress = "A_QUADRO, CAVO, DA_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 5 Then
                ' Index 5 is the only option that sorts by QUADRO_RIFERIMENTO and uses just two
                ' columns.
                QRY_STRING_Order_WorkProgress = "QUADRO_RIFERIMENTO, CAVO "
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf &
             "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)
        End Try

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton4.Click

    End Sub
    ''' <summary>
    ''' The text is copied only when non-empty, because Clipboard.SetText throws on an empty string.
    ''' The clipboard is still cleared in that case.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As Object, e As System.EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub
#End Region


#Region "SPLIT OPTIONS"

    ''' <summary>
    ''' Returns the letter after the given one in the sequence A–I, L–V, Z, which skips J, K, W, X
    ''' and Y. For example, "I" gives "L" and "V" gives "Z". "Z", lowercase letters, multi-character
    ''' strings and Nothing all fall to Case Else and return Nothing.
    ''' </summary>
    Function String_downgrade_CHAR(DATA_partial_NAME As String) As String
        ' Every path ends in an explicit Return, so this default assignment is never what the
        ' caller receives.
        String_downgrade_CHAR = Nothing

        Try

            Select Case DATA_partial_NAME

                Case "A" : Return "B"

                Case "B" : Return "C"

                Case "C" : Return "D"

                Case "D" : Return "E"

                Case "E" : Return "F"

                Case "F" : Return "G"

                Case "G" : Return "H"

                Case "H" : Return "I"

                Case "I" : Return "L"

                Case "L" : Return "M"

                Case "M" : Return "N"

                Case "N" : Return "O"

                Case "O" : Return "P"

                Case "P" : Return "Q"

                Case "Q" : Return "R"

                Case "R" : Return "S"

                Case "S" : Return "T"

                Case "T" : Return "U"

                Case "U" : Return "V"

                Case "V" : Return "Z"

                Case Else : Return Nothing

            End Select

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inverse of String_downgrade_CHAR over the same sequence: "L" gives "I" and "Z" gives "V",
    ''' while "A" has no predecessor and returns Nothing. For any letter from A to V, passing the
    ''' result of String_downgrade_CHAR back in returns the original letter.
    ''' </summary>
    Function String_upgrade_CHAR(DATA_partial_NAME As String) As String
        String_upgrade_CHAR = Nothing

        Try

            Select Case DATA_partial_NAME

                Case "B" : Return "A"

                Case "C" : Return "B"

                Case "D" : Return "C"

                Case "E" : Return "D"

                Case "F" : Return "E"

                Case "G" : Return "F"

                Case "H" : Return "G"

                Case "I" : Return "H"

                Case "L" : Return "I"

                Case "M" : Return "L"

                Case "N" : Return "M"

                Case "O" : Return "N"

                Case "P" : Return "O"

                Case "Q" : Return "P"

                Case "R" : Return "Q"

                Case "S" : Return "R"

                Case "T" : Return "S"

                Case "U" : Return "T"

                Case "V" : Return "U"

                Case "Z" : Return "V"

                Case Else : Return Nothing

            End Select

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region


#Region "Function SAVE PAGE"


#End Region
    ''' <summary>
    ''' Saves grid edits to TABELLA_CAVI through the BGA adapter and dataset, then disables the save
    ''' button until something re-enables it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try

            ' DoEvents lets pending UI messages run before the wait cursor is shown and the update
            ' blocks the thread.
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' EndEdit commits the row currently being edited into the dataset first; otherwise
            ' that edit would be missing from GetChanges and would not be saved.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row is added, modified or deleted, so the
            ' database round trip is skipped.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                ' With AcceptChangesDuringUpdate set, each successfully written row returns to
                ' Unchanged, so a later save does not send it again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                ' commit changes
                BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If
            ' The button is disabled on both paths, including when there was nothing to save. An
            ' exception skips this line, so the button stays enabled for a retry.
            ToolStripButton1.Enabled = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf &
             "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)
        End Try

    End Sub

    Private Sub C1TrueDBGrid2_Click(sender As Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' When the toggle reads as pressed, every cell whose text matches the current cell's value is
    ''' painted bold black on yellow. Otherwise that marker is removed and only the "C.Evo" style is
    ''' restored on column 2.
    ''' </summary>
    Private Sub RibbonToggleButton1_Click(sender As Object, e As System.EventArgs) Handles RibbonToggleButton1.Click
        Try


            If RibbonToggleButton1.Pressed = True Then


                ' Existing regex styles on columns 0 and 2 are removed first so a new marker does
                ' not stack on top of the previous one.
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)



                Dim STILE_tb As New Style
                Dim currentFont As New Font(STILE_tb.Font, FontStyle.Bold)
                STILE_tb.Font = currentFont
                STILE_tb.BackColor = Color.Yellow
                STILE_tb.ForeColor = Color.Black


                Dim ClipText_short As String = Nothing

                ' The current cell's value becomes the regex pattern, so matching is by substring
                ' within each cell's text.
                ClipText_short = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString

                ' These characters are wrapped in brackets so they are matched literally. For
                ' example, "1.5-A(2)" becomes "1[\.]5[-]A[(]2[)]".
                ClipText_short = Replace(ClipText_short, "+", "[+]")
                ClipText_short = Replace(ClipText_short, "-", "[-]")
                ClipText_short = Replace(ClipText_short, "(", "[(]")
                ClipText_short = Replace(ClipText_short, ")", "[)]")
                ClipText_short = Replace(ClipText_short, ".", "[\.]")

                ' In column 0 the style is applied to that split column only; for any other column
                ' it is added at grid level and so applies to every column.
                If C1TrueDBGrid1.Col = 0 Then
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).AddRegexCellStyle(CellStyleFlag.AllCells, STILE_tb, ClipText_short)
                    C1TrueDBGrid1.Refresh()
                Else
                    C1TrueDBGrid1.AddRegexCellStyle(CellStyleFlag.AllCells, STILE_tb, ClipText_short)
                    C1TrueDBGrid1.Refresh()
                End If

                ' The button caption shows the raw value, not the escaped pattern.
                RibbonToggleButton1.Text = "M.: " + C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString

            Else
                'NO REFERENCE 
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                ' Both places a marker can be attached (column 0 and the grid as a whole) are
                ' cleared, since either branch above may have used them.
                Me.C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)


                Dim STILE_tb2 As New Style
                Dim currentFont As New Font(STILE_tb2.Font, FontStyle.Bold)
                STILE_tb2.Font = currentFont
                STILE_tb2.BackColor = Color.LimeGreen
                STILE_tb2.ForeColor = Color.Black

                ' "C.Evo" is applied as a regular expression to column 2, so any cell there
                ' containing a match is painted lime green.
                Me.C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, STILE_tb2, "C.Evo")
                Me.C1TrueDBGrid1.Refresh()

                RibbonToggleButton1.Text = "Marker"


            End If
        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf &
             "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)
        End Try
    End Sub
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The file is written to the project folder as "<ProjectNAME_ACCDB> (PRJ System db
            ' Reel Rev.<REV_rm>).xls". The confirmation message repeats the same name without the
            ' folder.
            C1TrueDBGrid1.ExportToExcel(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & " (PRJ System db Reel Rev." & My.Settings.REV_rm & ").xls")
            MsgBox("Export to EXCEL: " & My.Settings.ProjectNAME_ACCDB & " (PRJ System db Reel Rev." & My.Settings.REV_rm & ").xls successfully completed ...", MsgBoxStyle.Information)

            Me.Cursor = Cursors.Default
        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf &
             "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            C1TrueDBGrid1.ExportTo()
        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf &
             "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the progress columns of every row in TABELLA_CAVI, because the UPDATE has no WHERE
    ''' clause. Flags become False, and LUNGHEZZA_POSATA, NOTE_CAVO and AGGIORNAMENTO_CANTIERE
    ''' become Null. The grid is then reloaded.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Dim DATABASE_str As String
            ' Builds an ACE OLEDB connection string to the project's Access file, passing the
            ' database password from settings.
            DATABASE_str = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS


            Dim Query As String = "UPDATE TABELLA_CAVI SET TABELLA_CAVI.PERCORSI_DISPONIBILI =  False, TABELLA_CAVI.CAVO_POSATO = False, TABELLA_CAVI.LUNGHEZZA_POSATA = Null,  TABELLA_CAVI.PARTENZA_CONNESSO = False, TABELLA_CAVI.ARRIVO_CONNESSO = False,  TABELLA_CAVI.NOTE_CAVO = Null, TABELLA_CAVI.CAVO_CANCELLATO = False ,TABELLA_CAVI.AGGIORNAMENTO_CANTIERE = Null; "

            ' This writes straight to the database on its own connection and bypasses
            ' TORMEDOR_dataset; the grid shows the result only after the reload below.
            Using objConnection As New OleDb.OleDbConnection(DATABASE_str)
                objConnection.Open()

                Dim myAdapterQDB As New OleDb.OleDbCommand(Query, objConnection)
                ' ExecuteNonQuery runs immediately with no transaction, so the reset is committed
                ' as soon as it succeeds.
                myAdapterQDB.ExecuteNonQuery()

                objConnection.Close()
            End Using

            ' Reloads with the last query used, so the grid keeps its current filter and order
            ' while showing the reset values. If the UPDATE throws, this reload is skipped.
            Load_DataBASE(QRY_LAST_Query_WorkProgress)
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"

            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")

            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)

            Clipboard.Clear()
            Clipboard.SetText(message)

        End Try


    End Sub
    Private Sub C1TrueDBGrid1_Click(sender As Object, e As System.EventArgs) Handles C1TrueDBGrid1.Click

    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Try


            ' Both report settings are assigned before Show is called. The query selects all rows
            ' ordered by cable code, source panel and terminal block, destination panel and
            ' terminal block, then cable.
            My.Settings.TORMEDOR_WorK_PROGRESS_REPORT = "ALL_CABLE"
            My.Settings.TORMEDOR_WorK_PROGRESS_REPORT_QRY = "SELECT TABELLA_CAVI.* FROM(TABELLA_CAVI) ORDER BY TABELLA_CAVI.CODICE_CAVO, TABELLA_CAVI.DA_QUADRO, TABELLA_CAVI.DA_MORSETTIERA, TABELLA_CAVI.A_QUADRO, TABELLA_CAVI.A_MORSETTIERA, TABELLA_CAVI.CAVO "


            PRJ_Work_PROGRESS_REPORT.Show()


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim message As String = ex.Message & vbCrLf &
             "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + message)
            Clipboard.Clear()
            Clipboard.SetText(message)
        End Try
    End Sub
End Class
