' Handles the ribbon commands of the cable table form that add new cables and that copy and paste
' a cable's technical data. Adding works from two inputs: the selected grid row and the cable name
' shown on a ribbon button. It finds the next '-W' number, appends rows to the form-level dataset,
' then saves and reloads the table. Copy stores the selected cable's code, section, type,
' diameter, wire code and wire count as six ordered items in RibbonComboBox5. Paste reads those
' items back by position, so both sides must keep the same order. Paste also moves
' interconnections beyond the wire count into RibbonComboBox4 and saves both tables.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports C1.Win.C1Ribbon
Imports C1.Win.C1TrueDBGrid
Imports C1.C1Excel
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

#Region " Variables Definition "

    ''' <summary>
    ''' Form-level dataset whose TABELLA_CAVI table receives the rows built when cables are added;
    ''' the copy handler declares a local with the same name, so it does not touch this one.
    ''' </summary>
    Dim BGA_dataset As DataSet

#End Region

#Region " GRID Management "

#End Region

#Region " Table of CABLE - TC "


#Region " Management Of Cables "


#Region " Add Cables "


    ''' <summary>
    ''' Adds as many cables as the user asks for, each copying the panel, terminal-block and level
    ''' fields of the selected row. With ToolStripMenuItem17 the number is the highest one on the
    ''' level plus one. With ToolStripMenuItem18 it is the first unused number after the current
    ''' one. In both modes the number is left-padded to four digits after '-W'.
    ''' </summary>
    Private Sub RibbonButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton20.Click
        Try
            Application.DoEvents()
            ' Nothing to copy from when the table has no rows.
            If (Me.BindingSource1.Count() - 1) = -1 Then
                Exit Sub
            End If
            'add one to many cables
            Dim CableNumber As String = InputBox("How many cables you want to add ...", "Pelrerio Info", "1")
            ' Cancel in the InputBox returns an empty string; a non-numeric answer fails later
            ' when the For loop converts it, and ends in the Catch.
            If CableNumber = "" Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim col As Integer = Me.C1TrueDBGrid1.Col
            Dim row As Integer = Me.C1TrueDBGrid1.Row
            Dim QD As String = Me.C1TrueDBGrid1.Columns("QUADRO_RIFERIMENTO").Value.ToString
            Dim DQ As String = Me.C1TrueDBGrid1.Columns("DA_QUADRO").Value.ToString
            Dim DM As String = Me.C1TrueDBGrid1.Columns("DA_MORSETTIERA").Value.ToString
            Dim AQ As String = Me.C1TrueDBGrid1.Columns("A_QUADRO").Value.ToString
            Dim AM As String = Me.C1TrueDBGrid1.Columns("A_MORSETTIERA").Value.ToString
            Dim LV As String = Me.C1TrueDBGrid1.Columns("LIVELLO_CAVO").Value.ToString
            Dim gen As String = Nothing, prog As String = Nothing
            ' Splits the shown name at '-W': for 'XX-W2005' TMPQ(0) is 'XX' and TMPQ(1) is '2005'.
            ' prog is a String but is used in arithmetic below through implicit conversion; GEN
            ' and gen are the same local because VB names ignore case.
            Dim TMPQ() As String = Split(Me.RibbonButton4.Text.ToUpper, "-W")
            If TMPQ.Count - 1 > 0 Then
                'Nome cavo corretto 
                gen = TMPQ(0)
                prog = TMPQ(1)
                ' A suffix that is not four characters long falls back to the first number of the
                ' level chosen in RibbonComboBox2, e.g. level 2 gives 2000.
                If prog.Length <> 4 Then
                    MsgBox("Cable name not standard ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    prog = Val(Me.RibbonComboBox2.Text) * 1000
                End If
            Else
                MsgBox("Cable name not standard ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                prog = Val(Me.RibbonComboBox2.Text) * 1000
                ' Without '-W' in the name the level is also taken from the combo instead of the
                ' selected row.
                LV = RibbonComboBox2.Text
            End If
            'CASO 1 : COME PER IL CAVO CORRENTE INCREMENTO LA NUMERAZIONE DI UNO
            If Me.ToolStripMenuItem17.Checked = True Then

                GEN = Me.C1TrueDBGrid1.Columns("QUADRO_RIFERIMENTO").Value
                'Costruisco la prima parte del codice cavo
                Dim luldpc As String = "-W" & If(TMPQ.Length > 1 AndAlso TMPQ(1).Length > 0, TMPQ(1), prog).Substring(0, 1)

                Cable_Number = Ricerca_Max_Numero_Cavo_su_Livello("QUADRO_RIFERIMENTO", GEN, luldpc)
                ' Zero means no cable was found on that level, so numbering starts at level ×
                ' 1000.
                If Cable_Number <> 0 Then
                    'prendo il primo numero possibile per il primo cavo poi incremento di uno ogni nuovo scorrimento
                    prog = Cable_Number + 1
                Else
                    prog = Val(Me.RibbonComboBox2.Text) * 1000
                End If

                ' Left-pads the number to four digits: 37 gives GEN-W0037, 2006 gives GEN-W2006.
                If Len(prog.ToString) = 4 Then
                    Cable_Name = GEN & "-W" & prog
                ElseIf Len(prog.ToString) = 3 Then
                    Cable_Name = GEN & "-W0" & prog
                ElseIf Len(prog.ToString) = 2 Then
                    Cable_Name = GEN & "-W00" & prog
                ElseIf Len(prog.ToString) = 1 Then
                    Cable_Name = GEN & "-W000" & prog
                End If
            End If
            ' Probes prog+1 upward until Verifica_Esistenza_Cavo reports a free name; the padding
            ' is chosen from prog+1 before probing. The + binds tighter than &, so the number is
            ' added before being joined to the text. Example: from 2005 with 2006 and 2007 taken,
            ' the loop stops at prog 2007.
            If Me.ToolStripMenuItem18.Checked = True Then
                '                Devo trovare il primo numero disponibile nel quadro
                If Len((prog + 1).ToString) = 4 Then
                    Do While Verifica_Esistenza_Cavo(GEN & "-W" & prog + 1) <> False
                        prog = prog + 1
                    Loop
                ElseIf Len((prog + 1).ToString) = 3 Then
                    Do While Verifica_Esistenza_Cavo(GEN & "-W0" & prog + 1) <> False
                        prog = prog + 1
                    Loop
                ElseIf Len((prog + 1).ToString) = 2 Then
                    Do While Verifica_Esistenza_Cavo(GEN & "-W00" & prog + 1) <> False
                        prog = prog + 1
                    Loop
                ElseIf Len((prog + 1).ToString) = 1 Then
                    Do While Verifica_Esistenza_Cavo(GEN & "-W000" & prog + 1) <> False
                        prog = prog + 1
                    Loop
                End If

                ' The name uses prog+1, so prog stays one below the number used, which the step
                ' inside the loop relies on; in the example the name becomes GEN-W2008.
                If Len((prog + 1).ToString) = 4 Then
                    Cable_Name = GEN & "-W" & prog + 1
                ElseIf Len((prog + 1).ToString) = 3 Then
                    Cable_Name = GEN & "-W0" & prog + 1
                ElseIf Len((prog + 1).ToString) = 2 Then
                    Cable_Name = GEN & "-W00" & prog + 1
                ElseIf Len((prog + 1).ToString) = 1 Then
                    Cable_Name = GEN & "-W000" & prog + 1
                End If

            End If
            Dim cable_tmp As String = Nothing
            For ii As Integer = 1 To CableNumber
                Dim BGA_newrow As DataRow
                BGA_newrow = BGA_dataset.Tables("TABELLA_CAVI").NewRow
                BGA_newrow("REVISIONE_CAVO") = My.Settings.REV_tc
                BGA_newrow("CAVO") = Cable_Name
                ' Keeps the last name added so the grid can be positioned on it after reloading.
                cable_tmp = Cable_Name
                If RibbonToggleButton1.Pressed Then
                    BGA_newrow("CODICE_CAVO") = "BRIDGE-C.Evo"
                Else
                    BGA_newrow("CODICE_CAVO") = "C.Evo"
                End If
                ' Placeholder values; the real data is filled in later by pasting a copied cable,
                ' and copy refuses a cable whose code is still 'C.Evo'.
                BGA_newrow("SEZIONE_CAVO") = "....."
                BGA_newrow("TIPO_CAVO") = "....." 'mm²
                BGA_newrow("DIAMETRO_CAVO") = "0"
                BGA_newrow("CODICE_FILO") = "....." 'colore guaina
                BGA_newrow("QUADRO_RIFERIMENTO") = QD
                BGA_newrow("DA_QUADRO") = DQ
                BGA_newrow("DA_MORSETTIERA") = DM
                BGA_newrow("A_QUADRO") = AQ
                BGA_newrow("A_MORSETTIERA") = AM
                BGA_newrow("LIVELLO_CAVO") = LV
                BGA_newrow("LUNGHEZZA_INIZIALE") = "0"
                BGA_newrow("LUNGHEZZA_FINALE") = "0"
                BGA_newrow("LUNGHEZZA_TOTALE") = "0"
                BGA_dataset.Tables("TABELLA_CAVI").Rows.Add(BGA_newrow)
                Me.BindingSource1.DataSource = BGA_dataset
                ' Mode 17 takes the next number without checking whether that name already exists.
                If Me.ToolStripMenuItem17.Checked Then
                    prog = prog + 1
                    If Len(prog.ToString) = 4 Then
                        Cable_Name = GEN & "-W" & prog
                    ElseIf Len(prog.ToString) = 3 Then
                        Cable_Name = GEN & "-W0" & prog
                    ElseIf Len(prog.ToString) = 2 Then
                        Cable_Name = GEN & "-W00" & prog
                    ElseIf Len(prog.ToString) = 1 Then
                        Cable_Name = GEN & "-W000" & prog
                    End If
                End If
                ' prog first moves up to the number just used, so probing starts from the one
                ' after it: after GEN-W2008, prog becomes 2008 and 2009 is tested.
                If Me.ToolStripMenuItem18.Checked Then
                    prog = prog + 1
                    '                Devo trovare il primo numero disponibile nel quadro
                    If Len((prog + 1).ToString) = 4 Then
                        Do While Verifica_Esistenza_Cavo(GEN & "-W" & prog + 1) <> False
                            prog = prog + 1
                        Loop
                    ElseIf Len((prog + 1).ToString) = 3 Then
                        Do While Verifica_Esistenza_Cavo(GEN & "-W0" & prog + 1) <> False
                            prog = prog + 1
                        Loop
                    ElseIf Len((prog + 1).ToString) = 2 Then
                        Do While Verifica_Esistenza_Cavo(GEN & "-W00" & prog + 1) <> False
                            prog = prog + 1
                        Loop
                    ElseIf Len((prog + 1).ToString) = 1 Then
                        Do While Verifica_Esistenza_Cavo(GEN & "-W000" & prog + 1) <> False
                            prog = prog + 1
                        Loop
                    End If
                    If Len((prog + 1).ToString) = 4 Then
                        Cable_Name = GEN & "-W" & prog + 1
                    ElseIf Len((prog + 1).ToString) = 3 Then
                        Cable_Name = GEN & "-W0" & prog + 1
                    ElseIf Len((prog + 1).ToString) = 2 Then
                        Cable_Name = GEN & "-W00" & prog + 1
                    ElseIf Len((prog + 1).ToString) = 1 Then
                        Cable_Name = GEN & "-W000" & prog + 1
                    End If
                End If
            Next
            ' Rows are saved in one pass after the loop, then the table is reloaded with the last
            ' query so the grid shows the stored data.
            Me.Update_DataBASE_TC()
            Me.Load_DataBASE_TC(QRY_LAST_Query_TabellaCavi)
            'MOSTRARE L'ULTIMO CAVO CHE HO INSERITO 

            row = Ricerca_CAVO(cable_tmp)
            If Me.ToolStripMenuItem18.Checked = True Then
                Me.C1TrueDBGrid1.Row = row 'RICERCA IN GRID CAVO DA SELEZIONARE
            End If
            Me.C1TrueDBGrid1.Col = col
            Aggiorna_Visualizzazione_Globale()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Error path shared by all handlers: the message, with form and method name, is copied
            ' to the clipboard, shown and logged.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim method As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
        End Try
    End Sub

#End Region

#End Region

#Region " Import List of Cable Colors "

    ''' <summary>
    ''' Copies the selected cable's technical data into RibbonComboBox5, which acts as the memory
    ''' that Paste_Cable_Code reads from, and shows it in red in the panel header.
    ''' </summary>
    Private Sub RibbonButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton13.Click
        Try
            ' Quotes are doubled so a name containing an apostrophe stays inside the SQL literal.
            Dim Query As String = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(Me.C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID "
            Load_DataBASE_TI(Query)
            Me.RibbonComboBox5.Items.Clear()
            'Carico Lista dei Colori Associata al Cavo Selezionato e al Codice Filo
            Dim QuerySTR As String = "SELECT * FROM ANAGRAFICA_FILI WHERE CODICE_FILO LIKE ? "
            Dim BGA_con As OleDbConnection
            BGA_con = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_con.Open()
            Dim BGA_dataset As DataSet = New DataSet
            Dim da As OleDbDataAdapter
            da = New OleDbDataAdapter(QuerySTR, BGA_con)
            ' OleDb binds ? by position, so the parameter name is only a label; LIKE with the
            ' plain code matches it as written unless it contains % or _.
            da.SelectCommand.Parameters.AddWithValue("@CODICE_FILO", Me.C1TrueDBGrid1.Columns("CODICE_FILO").Value.ToString)
            Try
                da.Fill(BGA_dataset, "TMP_TABLE")
            Finally
                BGA_con.Close()
            End Try
            ' qta is the last row index, one less than the number of wires: 12 wires give 11.
            ' Paste compares it with the last terminal index, and the header adds 1 back.
            Dim qta As Integer = BGA_dataset.Tables("TMP_TABLE").Rows.Count - 1

            ' The six items are added in a fixed order that Paste_Cable_Code reads back by index 0
            ' to 5.
            If Me.C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString <> "C.Evo" Then
                Me.RibbonComboBox5.Items.Add(Me.C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString)
                Me.RibbonComboBox5.Items.Add(Me.C1TrueDBGrid1.Columns("SEZIONE_CAVO").Value.ToString)
                Me.RibbonComboBox5.Items.Add(Me.C1TrueDBGrid1.Columns("TIPO_CAVO").Value.ToString)
                Me.RibbonComboBox5.Items.Add(Me.C1TrueDBGrid1.Columns("DIAMETRO_CAVO").Value.ToString)
                Me.RibbonComboBox5.Items.Add(Me.C1TrueDBGrid1.Columns("CODICE_FILO").Value.ToString)
                Me.RibbonComboBox5.Items.Add(qta.ToString)
                Me.RibbonComboBox5.SelectedIndex = 0
                Me.C1SplitterPanel1.HeaderForeColor = Color.Red
                Me.C1SplitterPanel1.Text = "Table of Cable --- >>> Memory Cable Code: " & Me.C1TrueDBGrid1.Columns("CODICE_CAVO").Value.ToString & " - Section: " & Me.C1TrueDBGrid1.Columns("SEZIONE_CAVO").Value.ToString & " - Type: " & Me.C1TrueDBGrid1.Columns("TIPO_CAVO").Value.ToString & " - Diameter: " & Me.C1TrueDBGrid1.Columns("DIAMETRO_CAVO").Value.ToString & " - Wire code: " & Me.C1TrueDBGrid1.Columns("CODICE_FILO").Value.ToString & " - Wire num.: " & (qta + 1).ToString
                RibbonButton18_Click(sender, e)
            Else
                MsgBox("Copy cable code 'C.Evo' not possible ...", MsgBoxStyle.Critical, "Pelrerio Info")
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim method As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the copied data to the current cable. Interconnections beyond the copied wire count
    ''' are moved to RibbonComboBox4 and removed from this cable, then both tables are saved.
    ''' </summary>
    Private Sub Paste_Cable_Code()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim Query As String = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(Me.C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID "
            Load_DataBASE_TI(Query)

            ' Marks that a cable code update is in progress for the duration of the paste.
            Me.Codice_Cavo_in_Aggiornamento = True
            ' An empty combo means nothing was copied.
            If Me.RibbonComboBox5.Text = "" Then
                MsgBox("Copy cable code to continue ...", MsgBoxStyle.Information, "Pelrerio Info")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'prendo il primo elemento della lista
            Me.RibbonComboBox5.SelectedIndex = 0
            Dim CODICE_CAVO As String = Me.RibbonComboBox5.Text
            Me.RibbonComboBox5.SelectedIndex = 1
            Dim SEZIONE_CAVO As String = Me.RibbonComboBox5.Text
            Me.RibbonComboBox5.SelectedIndex = 2
            Dim TIPO_CAVO As String = Me.RibbonComboBox5.Text
            Me.RibbonComboBox5.SelectedIndex = 3
            Dim DIAMETRO_CAVO As String = Me.RibbonComboBox5.Text
            Me.RibbonComboBox5.SelectedIndex = 4
            Dim CODICE_FILO As String = Me.RibbonComboBox5.Text
            Me.RibbonComboBox5.SelectedIndex = 5
            ' Integer.Parse throws if the sixth item is not a number, which ends in the Catch
            ' before the cable row is changed.
            Dim RIEMPIMENTO_AUTORIZZATO As Integer = Integer.Parse(Me.RibbonComboBox5.Text)
            Me.RibbonComboBox5.SelectedIndex = 0

            'RIEMPIMENTO AUTORIZZATO -----------------------------------------------------
            'RIEMPIMENTO AUTORIZZATO -----------------------------------------------------
            'RIEMPIMENTO AUTORIZZATO -----------------------------------------------------
            Dim numero_terminali As Integer = Me.BindingSource2.Count - 1
            ' Both values are last indices, so this compares wire count with terminal count.
            ' Example: 12 wires (11) and 15 terminals (14) move connections 12 to 14.
            If RIEMPIMENTO_AUTORIZZATO < numero_terminali Then
                If Me.ToolStripMenuItem14.Checked = True Then
                    Beep()
                    Me.C1SplitterPanel2.HeaderForeColor = Color.Red
                    Me.C1SplitterPanel2.Text = Me.C1SplitterPanel2.Text & "   >>> >>> WARNING: terminals in excess of the available wire cable will be exported, should be included in a new cable."
                    ' RibbonComboBox4 is emptied only when the warning option is on; otherwise
                    ' moved connections are appended to what it already holds.
                    Me.RibbonComboBox4.Items.Clear()
                    Me.RibbonComboBox4.Text = ""
                End If

                'Estraggo i valori da riportare sul nuovo cavo
                For k As Integer = RIEMPIMENTO_AUTORIZZATO + 1 To numero_terminali
                    ' Each excess connection is stored as 'start|end' so it can be carried over to
                    ' a new cable.
                    Dim PARTENZA_CONNESSIONE As String = Me.C1TrueDBGrid2.Item(k, "PARTENZA_CONNESSIONE").ToString
                    Dim ARRIVO_CONNESSIONE As String = Me.C1TrueDBGrid2.Item(k, "ARRIVO_CONNESSIONE").ToString
                    Me.RibbonComboBox4.Items.Add(PARTENZA_CONNESSIONE & "|" & ARRIVO_CONNESSIONE)
                Next
                'Rimuovo le connessioni in eccesso dalla lista corrente e me le riporto sul nuovo cavo ---> RibbonComboBox4
                For k As Integer = RIEMPIMENTO_AUTORIZZATO + 1 To numero_terminali
                    'IL RemovieAt(Index) cancella l'indice selezionato per cui per cancellare tutto lo stesso valor va ripetuto
                    Me.BindingSource2.RemoveAt(RIEMPIMENTO_AUTORIZZATO + 1)
                Next
                ' Selects the first moved connection; there is always at least one at this point.
                Me.RibbonComboBox4.SelectedIndex = 0
                'aggiorno la tabella di interconnessione associata al cavo che ho riempito
                Update_DataBASE_TI()
            End If
            ' The cable row selected in the cable grid receives the pasted values.
            Dim drv As DataRowView = Me.BindingSource1.Current
            If Me.ToolStripMenuItem9.Checked = True Then
                ' The revision is stamped only when ToolStripMenuItem9 is checked.
                drv("REVISIONE_CAVO") = My.Settings.REV_tc
            End If
            drv("CODICE_CAVO") = CODICE_CAVO
            drv("SEZIONE_CAVO") = SEZIONE_CAVO
            drv("TIPO_CAVO") = TIPO_CAVO
            drv("DIAMETRO_CAVO") = DIAMETRO_CAVO
            drv("CODICE_FILO") = CODICE_FILO
            Me.Update_DataBASE_TC()
            If Me.ToolStripMenuItem5.Checked = True Then
                ' Route fill is recalculated only when ToolStripMenuItem5 is checked, after the
                ' cable data has been saved.
                Me.Ricalcolo_Riempimento_Percorsi()
            End If
            If Me.ToolStripMenuItem13.Checked = True Then
                ' Moves to the next cable so repeated pastes can run down the list.
                Me.C1TrueDBGrid1.MoveNext()
            End If
            Aggiorna_Visualizzazione_Globale()
            Me.Codice_Cavo_in_Aggiornamento = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim method As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
        End Try
    End Sub

    ''' <summary>
    ''' Pastes, then clears the stored data so each copy serves a single paste. Paste_Cable_Code
    ''' catches its own errors, so the clearing runs even when the paste fails.
    ''' </summary>
    Private Sub RibbonButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton21.Click
        Try
            Paste_Cable_Code()
            Me.RibbonComboBox5.Items.Clear()
            Me.RibbonComboBox5.Text = ""
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim method As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim message As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & method.Name & ")"
            Clipboard.SetText(message)
            MsgBox(message, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & message)
        End Try
    End Sub

#End Region

#End Region

End Class
