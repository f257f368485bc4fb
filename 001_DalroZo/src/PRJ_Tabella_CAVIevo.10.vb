' Menu handlers for finding and cleaning carriage-return and line-feed characters in the cable
' table. The search handler queries TABELLA_CAVI over OleDb for rows where any of six text columns
' holds a carriage return. If any match, it reloads the main grid with that same query and loads
' the interconnection rows for the grid's current cable. The three replace handlers walk every row
' of the grid's current column and rewrite the cell values in place, then enable ToolStripButton1.
' Every handler catches its own errors the same way: it builds a message with the form and method
' name, copies it to the clipboard, shows it and logs it.
Option Strict On
Option Explicit On
Imports System.Data.OleDb

Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

#Region "Code for XLS rechercheEVO & replacementEVO"

    Private Sub SearchWithCTRLFieldToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SearchWithCTRLFieldToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Cursor = Cursors.WaitCursor

            Dim strSQLCavi As String
            Dim conn As OleDbConnection
            Dim dataSet As DataSet

            ' Each column is tested with a LIKE pattern that has a literal vbCr between the %
            ' wildcards, so a row matches when a CR appears anywhere in any of the six columns. A
            ' lone line feed with no CR is not found by this query.
            strSQLCavi = "SELECT * FROM TABELLA_CAVI WHERE (((TABELLA_CAVI.CAVO) " & _
                         "Like '%" & vbCr & "%')) " & _
                         "OR (((TABELLA_CAVI.QUADRO_RIFERIMENTO) " & _
                         "Like '%" & vbCr & "%')) " & _
                         "OR (((TABELLA_CAVI.DA_QUADRO) " & _
                         "Like '%" & vbCr & "%')) " & _
                         "OR (((TABELLA_CAVI.DA_MORSETTIERA) " & _
                         "Like '%" & vbCr & "%')) " & _
                         "OR (((TABELLA_CAVI.A_QUADRO) " & _
                         "Like '%" & vbCr & "%')) " & _
                         "OR (((TABELLA_CAVI.A_MORSETTIERA) " & _
                         "Like '%" & vbCr & "%')) ;"

            conn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            conn.Open()

            dataSet = New DataSet
            ' The Finally closes the connection even when Fill throws. The exception then reaches
            ' the outer Catch for reporting.
            Try
                Dim dataAdapter As OleDbDataAdapter = New OleDbDataAdapter(strSQLCavi, conn)
                dataAdapter.Fill(dataSet, "TMP_TABLE")
                dataSet.AcceptChanges()
            Finally
                conn.Close()
            End Try

            ' Count - 1 = -1 only when Count is 0, so this branch runs when at least one row
            ' matched. For example, 3 rows gives 2, which is not -1, so the branch is taken.
            If Not dataSet.Tables("TMP_TABLE").Rows.Count - 1 = -1 Then

                MsgBox("Attention is present the CRLF character in the data of current table of cables.", _
                        MsgBoxStyle.Information, "Pelrerio Info ...")

                ' The same query string is passed on, so the grid is reloaded with the same
                ' selection that was just counted.
                Call Load_DataBASE_TC(strSQLCavi)

                Call Aggiorna_Riferimenti_Cavi()

                ' The cable value is read from the grid's current row after the reload. Single
                ' quotes are doubled so that a value such as O'X stays inside the SQL literal as
                ' O''X.
                Dim SQL As String = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID "
                Call Load_DataBASE_TI(SQL)
            Else
                MsgBox("Data not found ...", MsgBoxStyle.Information, "Pelrerio Info ...")
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            ' The clipboard is cleared first so that afterwards it holds only the error
            ' description.
            Clipboard.Clear()
            ' A StackFrame built with no arguments describes the method that creates it, so
            ' NomeFunzione names this handler.
            Dim trace As New StackFrame
            Dim NomeFunzione As System.Reflection.MethodBase = trace.GetMethod()
            Dim Descrizione_errore As String = ex.Message + vbCrLf + "(" & Me.Name & " - " & NomeFunzione.Name & ")"
            Clipboard.SetText(Descrizione_errore)
            MsgBox(Descrizione_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error:  " + Descrizione_errore)
        End Try
    End Sub

    Private Sub ReplaceSelectedCHARToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReplaceSelectedCHARToolStripMenuItem.Click
        Try
            ' Grid columns 1 to 6 are refused. Column 0 and columns 7 and above can be edited.
            If C1TrueDBGrid1.Col = 1 Or C1TrueDBGrid1.Col = 2 Or C1TrueDBGrid1.Col = 3 Or _
                C1TrueDBGrid1.Col = 4 Or C1TrueDBGrid1.Col = 5 Or C1TrueDBGrid1.Col = 6 Then
                MsgBox("Column not editable ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            Dim ricerca_CHAR As String = InputBox("Specific CHAR to replace:", "Pelrerio Info")
            ' InputBox returns an empty string on Cancel or on empty input. In VB an empty string
            ' compares equal to Nothing, so both cases exit here.
            If ricerca_CHAR = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            Dim sostituisci_CHAR As String = InputBox("New CHAR for replace:", "Pelrerio Info")
            If sostituisci_CHAR = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter cancels.
            If System.Windows.Forms.MessageBox.Show("Do you want Replace specific data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            Application.DoEvents()
            Cursor = Cursors.WaitCursor

            ' cnt is the index of the last row to process. When AllowAddNew is set, one more
            ' trailing row is left out. For example, 10 rows with AllowAddNew gives cnt = 8, so
            ' rows 0 to 8 are processed. With no rows at all, cnt is negative and the loop does
            ' not run.
            Dim cnt As Integer = -1

            If CBool(C1TrueDBGrid1.AllowAddNew) = True Then
                cnt = CInt(C1TrueDBGrid1.Splits(0).Rows.Count - 2)
            Else
                cnt = CInt(C1TrueDBGrid1.Splits(0).Rows.Count - 1)
            End If

            Dim count As Integer
            For count = 0 To cnt

                ' Setting Row moves the grid's current row, which makes Columns(Col).Value read
                ' and write the cell for this row.
                C1TrueDBGrid1.Row = count
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString <> "" Then
                    ' Replace swaps every occurrence, using binary (case-sensitive) comparison by
                    ' default. For example, "A-B-C" with "-" replaced by "/" becomes "A/B/C".
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(CType(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, String), ricerca_CHAR, sostituisci_CHAR)
                End If

            Next

            ' The button is enabled after every completed pass, even when no cell actually
            ' changed.
            ToolStripButton1.Enabled = True

            MsgBox("Replace function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim trace As New StackFrame
            Dim NomeFunzione As System.Reflection.MethodBase = trace.GetMethod()
            Dim Descrizione_errore As String = ex.Message + vbCrLf + "(" & Me.Name & " - " & NomeFunzione.Name & ")"
            Clipboard.SetText(Descrizione_errore)
            MsgBox(Descrizione_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Descrizione_errore)
        End Try
    End Sub

    Private Sub ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem.Click
        Try
            ' The same column guard as the other replace handlers keeps columns 1 to 6 from being
            ' changed.
            If C1TrueDBGrid1.Col = 1 Or C1TrueDBGrid1.Col = 2 Or C1TrueDBGrid1.Col = 3 Or _
                C1TrueDBGrid1.Col = 4 Or C1TrueDBGrid1.Col = 5 Or C1TrueDBGrid1.Col = 6 Then
                MsgBox("Column not editable ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            If System.Windows.Forms.MessageBox.Show("Do you want Replace specific data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            Application.DoEvents()
            Cursor = Cursors.WaitCursor

            ' The last-row index is computed the same way as in the CHAR replace handler, leaving
            ' out one trailing row when AllowAddNew is set.
            Dim cnt As Integer = -1

            If CBool(C1TrueDBGrid1.AllowAddNew) = True Then
                cnt = CInt(C1TrueDBGrid1.Splits(0).Rows.Count - 2)
            Else
                cnt = CInt(C1TrueDBGrid1.Splits(0).Rows.Count - 1)
            End If

            Dim count As Integer
            For count = 0 To cnt

                C1TrueDBGrid1.Row = count
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString <> "" Then
                    ' CR is removed first and LF second, so a CRLF pair disappears completely. For
                    ' example, "A" & vbCrLf & "B" becomes "AB". Lone CR or LF characters are
                    ' removed as well.
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(CType(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, String), vbCr, "")
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(CType(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, String), vbLf, "")
                End If

            Next

            ' As in the other handlers, the button is enabled whether or not any value changed.
            ToolStripButton1.Enabled = True

            MsgBox("Replace function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim trace As New StackFrame
            Dim NomeFunzione As System.Reflection.MethodBase = trace.GetMethod()
            Dim Descrizione_errore As String = ex.Message + vbCrLf + "(" & Me.Name & " - " & NomeFunzione.Name & ")"
            Clipboard.SetText(Descrizione_errore)
            MsgBox(Descrizione_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Descrizione_errore)
        End Try
    End Sub

    Private Sub ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem.Click
        Try
            If C1TrueDBGrid1.Col = 1 Or C1TrueDBGrid1.Col = 2 Or C1TrueDBGrid1.Col = 3 Or _
                C1TrueDBGrid1.Col = 4 Or C1TrueDBGrid1.Col = 5 Or C1TrueDBGrid1.Col = 6 Then
                MsgBox("Column not editable ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            ' Only the replacement text is asked for, because the search targets are fixed to vbCr
            ' and vbLf.
            Dim sostituisci_CHAR As String = InputBox("New CHAR for replace:", "Pelrerio Info")
            ' An empty replacement exits here, so this handler never deletes characters. Stripping
            ' them is done by the handler above.
            If sostituisci_CHAR = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            If System.Windows.Forms.MessageBox.Show("Do you want Replace specific data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            Application.DoEvents()
            Cursor = Cursors.WaitCursor

            Dim cnt As Integer = -1

            If CBool(C1TrueDBGrid1.AllowAddNew) = True Then
                cnt = CInt(C1TrueDBGrid1.Splits(0).Rows.Count - 2)
            Else
                cnt = CInt(C1TrueDBGrid1.Splits(0).Rows.Count - 1)
            End If

            Dim count As Integer
            For count = 0 To cnt

                C1TrueDBGrid1.Row = count
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString <> "" Then
                    ' CR and LF are replaced in separate passes, so each character of a CRLF pair
                    ' gets its own copy of the replacement. For example, "A" & vbCrLf & "B" with
                    ' "|" becomes "A||B".
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(CType(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, String), vbCr, sostituisci_CHAR)
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(CType(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, String), vbLf, sostituisci_CHAR)
                End If

            Next

            ToolStripButton1.Enabled = True

            MsgBox("Replace function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            Cursor = Cursors.Default

        Catch ex As Exception
            ' The same error pattern as the other handlers: the cursor is restored, then the
            ' description with form and method name is copied to the clipboard, shown and logged.
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim trace As New StackFrame
            Dim NomeFunzione As System.Reflection.MethodBase = trace.GetMethod()
            Dim Descrizione_errore As String = ex.Message + vbCrLf + "(" & Me.Name & " - " & NomeFunzione.Name & ")"
            Clipboard.SetText(Descrizione_errore)
            MsgBox(Descrizione_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Descrizione_errore)
        End Try
    End Sub

#End Region


End Class
