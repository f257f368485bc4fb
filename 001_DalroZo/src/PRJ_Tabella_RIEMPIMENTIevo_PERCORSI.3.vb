' Manages a form that lists cable-tray routes from TABELLA_PERCORSI in a grid, and lets the user
' link the selected route to the cable selected on the PRJ_Tabella_RIEMPIMENTIevo form. Load binds
' the grid, applies a saved layout, and picks local or network mode from a setting. The two
' buttons either insert a new fill row for that cable or repoint the selected fill row to this
' route. Both buttons save this grid first, then check the route's level list and look for
' duplicates, then write to the database. They finish by refreshing route references, the cable
' length and the other form's grid.
Imports System.Xml
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo_PERCORSI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Baseline grid metrics taken at the end of Load: row height, record-selector width and Normal
    ''' font size. The column-widths list holds one Single per display column of split 0, in display
    ''' order.
    ''' </summary>
    Dim BGA_Zoom_rowHeight As Integer
    Dim BGA_Zoom_recSelWidth As Integer
    Dim BGA_Zoom_fontSize As Single
    Dim BGA_Zoom_colWidths As New ArrayList

    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    ''' <summary>
    ''' Toggles the filter dropdown on every column. The state before the toggle decides the
    ''' outcome: unchecked turns on dropdown filters with multi-select, checked turns them off. The
    ''' item's check mark is flipped afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try

            For K As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                If ToolStripMenuItem4.Checked = False Then
                    C1TrueDBGrid1.Columns(K).FilterDropdown = True
                    C1TrueDBGrid1.Columns(K).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(K).FilterDropdown = False
                    C1TrueDBGrid1.Columns(K).FilterMultiSelect = False
                End If

            Next K
            ToolStripMenuItem4.Checked = Not ToolStripMenuItem4.Checked

        Catch ex As Exception

            ' The error message is shown and also left on the clipboard so the user can paste it.
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears any filter on every column, then reloads the whole table sorted by route name with a
    ''' wait cursor.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            ' Lets pending window messages run before the wait cursor is set.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            '''''' ANNULLAMENTO FILTRO
            For K As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(K).FilterText = ""
                ' FilterApplyText is reset together with the text, so no old filter value stays
                ' applied to the reloaded data.
                C1TrueDBGrid1.Columns(K).FilterApplyText = False
            Next K

            Dim BGA_Select As String = "Select * From TABELLA_PERCORSI ORDER BY PERCORSO "

            ' The same query is used in Load, so the reset gives the same row set as the first
            ' opening of the form.
            Load_DataBASE(BGA_Select)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            ' Builds the error text from the exception message plus the form name and this
            ' method's name, taken from the current stack frame. The text is shown in a critical
            ' box, logged through the event registry and copied to the clipboard.
            Dim currentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim BGA_Prj_Err As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"

            MsgBox(BGA_Prj_Err, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & BGA_Prj_Err)

            Clipboard.Clear()
            Clipboard.SetText(BGA_Prj_Err)
        End Try
    End Sub

    ''' <summary>
    ''' Saves pending edits, routes filter state through the menu handler, clears filter text and
    ''' may save the grid layout. It then restores the main form's size and position, hides this
    ''' form and disables the main form's button.
    ''' </summary>
    Private Sub PRJ_Tabella_RIEMPIMENTIevo_PERCORSI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '''''' SALVATAGGIO MODIFICHE NEL DATABASE
            Verifica_Modifiche_DataBASE()

            '''''' ANNULLAMENTO STATO FILTRO ATTIVO
            If ToolStripMenuItem4.Checked = True Then
                ' The check mark is cleared before the menu handler is called, because that
                ' handler picks its branch from the check state.
                ToolStripMenuItem4.Checked = False
                ToolStripMenuItem4_Click(sender, e)
            End If

            '''''' ANNULLAMENTO FILTRO
            For K As Integer = 0 To C1TrueDBGrid1.Columns.Count - 1
                C1TrueDBGrid1.Columns(K).FilterText = ""
            Next K

            ' The layout file is written only while Zoom100 is checked. Load reads the same file
            ' back, so this is the layout the next opening gets.
            If Zoom100.Checked = True Then C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_TAB_RIE_PER.Grd-01.xml")

            '''''' RESET DELLO STATO RIDOTTO / ESPANSO
            For k As Integer = 0 To System.Windows.Forms.Application.OpenForms.Count - 1

                If System.Windows.Forms.Application.OpenForms.Item(k).Name.ToString = "MDIParent1" Then GoTo BGA_Next02

                If System.Windows.Forms.Application.OpenForms.Item(k).Name.ToString = "PRJ_Tabella_RIEMPIMENTIevo" Then
                    ' Width and height come from the DimW and DimH text boxes on that form.
                    ' Non-numeric text makes CInt throw, and the Catch below reports it.
                    PRJ_Tabella_RIEMPIMENTIevo.Size = New System.Drawing.Size(CInt(PRJ_Tabella_RIEMPIMENTIevo.DimW.Text), CInt(PRJ_Tabella_RIEMPIMENTIevo.DimH.Text))
                    PRJ_Tabella_RIEMPIMENTIevo.Location = New Point(0, 0)
                End If

BGA_Next02:
                '####################################################
            Next
            '####################################################

            Me.Visible = False
            ' The button on the main form is disabled once this form is hidden.
            PRJ_Tabella_RIEMPIMENTIevo.ToolStripButton4.Enabled = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim currentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim BGA_Prj_Err As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"

            MsgBox(BGA_Prj_Err, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & BGA_Prj_Err)

            Clipboard.Clear()
            Clipboard.SetText(BGA_Prj_Err)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid, applies the saved layout and mode colours, loads the data, sets user rights,
    ''' refreshes references, positions the form, and finally records the baseline zoom metrics.
    ''' </summary>
    Private Sub PRJ_Tabella_RIEMPIMENTIevo_PERCORSI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' The data source is bound before LoadLayout, so the saved layout is applied to
            ' columns that already exist.
            Me.C1TrueDBGrid1.DataSource = Me.BindingSource1
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\" & "Cevo.PRJ_TAB_RIE_PER.Grd-01.xml")

            ' Local-filling mode colours even rows Aquamarine and forces CheckBox1 off and
            ' disabled. The buttons then set MARKER instead of recalculating fill. Network mode
            ' uses PaleTurquoise, enables the checkbox and hides C1Button4.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                C1TrueDBGrid1.Styles("EvenRow").BackColor = Color.Aquamarine
                CheckBox1.Checked = False
                CheckBox1.Enabled = False
                C1Button4.Visible = True
            Else
                C1TrueDBGrid1.Styles("EvenRow").BackColor = Color.PaleTurquoise
                CheckBox1.Checked = True
                CheckBox1.Enabled = True
                C1Button4.Visible = False
            End If

            Dim BGA_Select As String = "Select * From TABELLA_PERCORSI ORDER BY PERCORSO "
            Load_DataBASE(BGA_Select)
            ' The dropdown starts disabled and is enabled only for the two user names tested
            ' below.
            ToolStripDropDownButton1.Enabled = False
            If My.Settings.User_NAME = "USRA" Then ToolStripDropDownButton1.Enabled = True
            If My.Settings.User_NAME = "USRB" Then ToolStripDropDownButton1.Enabled = True

            Aggiorna_Riferimenti_Percorsi()
            ' Looks up cables for the route in the grid's current row right after loading, so the
            ' first selection already has its cable list.
            RicercaCaviInViacavi(C1TrueDBGrid1(C1TrueDBGrid1.Row, "PERCORSO".ToString))

            '''''' RESET DELLO STATO RIDOTTO
            With Me.Size
                Dim w As Integer = .Width
                Dim h As Integer = .Height
                Me.Dock = DockStyle.None
                Me.Size = New System.Drawing.Size(w, h)
                Me.Location = New Point(0, 0)
            End With
            '''''' RESET DELLO STATO RIDOTTO

            '''''' SELEZIONE STYLE GRID
            Me.C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            ProgressBar1.Visible = False
            ' Widths are captured after the layout and visual style are applied, so the baseline
            ' reflects the restored layout.
            For Each D As C1.Win.C1TrueDBGrid.C1DisplayColumn In Me.C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(D.Width))
            Next
            BGA_Zoom_rowHeight = Me.C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = Me.C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = Me.C1TrueDBGrid1.Styles("Normal").Font.Size()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim currentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim BGA_Prj_Err As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"

            MsgBox(BGA_Prj_Err, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & BGA_Prj_Err)

            Clipboard.Clear()
            Clipboard.SetText(BGA_Prj_Err)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new fill row for the cable selected on the main form, using the route selected here.
    ''' Checks run first, then the INSERT, then the recalculation chain.
    ''' </summary>
    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click

        Try
            Application.DoEvents()

            ''' AGGIORNAMENTO DATABASE PERCORSI PRIMA DI AGGIUNGERE NUOVO RIEMPIMENTO
            Update_DataBASE()

            Me.Cursor = Cursors.WaitCursor

            ''' VERIFICA PRESENZA DEL LIVELLO CAVO NEL LIVELLO PERCORSO SELEZIONATO
            If C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString <> "-" Then
                Dim LISTA_CAVIFERRO() As String = Split(C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString, "-")
                Dim BGA_MATCH_Level As Boolean = False
                For k As Integer = 0 To LISTA_CAVIFERRO.Count - 1
                    If PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("LIVELLO_CAVO").Value.ToString = LISTA_CAVIFERRO(k) Then BGA_MATCH_Level = True
                Next
                If BGA_MATCH_Level = False Then
                    MsgBox("Cabletray not correct for current cable (Verify Noise Level) ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ''' VERIFICA PRESENZA DEL PERCORSO SELEZIONATO
            If C1TrueDBGrid1.Columns("PERCORSO").Value.ToString <> "" Then
                ' A result other than -1 means the main form already has this route in the cable's
                ' routing, so a second fill row for it is refused.
                If PRJ_Tabella_RIEMPIMENTIevo.Ricerca_PERCORSO(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString) <> -1 Then
                    MsgBox("Cabletray existing in current routing ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' An empty route name ends the handler with no message.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ''' AGGIORNAMENTO DATABASE CAVI PRIMA DI AGGIUNGERE NUOVO RIEMPIMENTO
            PRJ_Tabella_RIEMPIMENTIevo.Update_DataBASE_RIEMPIMENTI()

            ' Types P and Z both take REV_tp and T takes REV_tt. Any other type leaves Nothing,
            ' and the "" & REV_TP below turns that into an empty string rather than a null
            ' parameter.
            Dim REV_TP As String = Nothing
            If C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "P" Then
                REV_TP = My.Settings.REV_tp
            ElseIf C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "Z" Then
                REV_TP = My.Settings.REV_tp
            ElseIf C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "T" Then
                REV_TP = My.Settings.REV_tt
            End If

            ' OleDb binds ? placeholders by position, not by name, so the three AddWithValue calls
            ' must stay in the column order of the INSERT.
            Dim BGA_Update As String = ("INSERT INTO TABELLA_RIEMPIMENTI ( REVISIONE_RIEMPIMENTO, CAVO, PERCORSO ) " & _
                                        "VALUES ( ?, ?, ? ); ")

            Dim cnDb As System.Data.OleDb.OleDbConnection = Nothing
            ' The same setting that chose the mode in Load picks the connection string. The
            ' Finally block closes and disposes the connection even if the INSERT throws.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                cnDb = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                cnDb = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If

            cnDb.Open()
            Try
                Using cmdTemp As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(BGA_Update, cnDb)
                    cmdTemp.Parameters.AddWithValue("@REVISIONE_RIEMPIMENTO", "" & REV_TP)
                    cmdTemp.Parameters.AddWithValue("@CAVO", PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString)
                    cmdTemp.Parameters.AddWithValue("@PERCORSO", C1TrueDBGrid1.Columns("PERCORSO").Value.ToString)
                    cmdTemp.ExecuteNonQuery()
                End Using
            Finally
                cnDb.Close()
                cnDb.Dispose()
            End Try

            '''''' AGGIORNAMENTO DATABASE RIEMPIMENTI PER IL CAVO
            Dim BGA_Select As String = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = '" & PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString.Replace("'", "''") & "' ORDER BY ID "
            PRJ_Tabella_RIEMPIMENTIevo.Load_DataBASE_RIEMPIMENTI(BGA_Select)
            ' Moves to the last row of the reloaded grid, the row with the highest ID in the ORDER
            ' BY ID result.
            PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.MoveLast()

            ' With CheckBox1 on, the six route fields of the current row go to
            ' Ricalcolo_Riempimento and its result is written into RIEMPIMENTO_PERCORSO. With it
            ' off, only MARKER is set.
            If CheckBox1.Checked = True Then
                Dim PERCORSO As String = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
                Dim RIEMPIMENTO_PERCORSO As String = C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString
                Dim TIPO_PERCORSO As String = C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper
                Dim DIMENSIONE_PERCORSO As String = C1TrueDBGrid1.Columns("DIMENSIONE_PERCORSO").Value.ToString
                Dim LUNGHEZZA_PERCORSO As String = C1TrueDBGrid1.Columns("LUNGHEZZA_PERCORSO").Value.ToString
                Dim LIVELLO_PERCORSO As String = C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString
                C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value = Ricalcolo_Riempimento(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
            Else
                C1TrueDBGrid1.Columns("MARKER").Value = True
            End If
            ToolStripButton1.Enabled = True
            ' Writes the fill or MARKER change made just above to the database.
            Update_DataBASE()

            ''' Ricerca_PERCORSO dichiarazione cavi di riferimento
            Aggiorna_Riferimenti_Percorsi()

            ' Recalculates the cable's length from its updated routing, refreshes the main form's
            ' grid, then runs FillingAlert.
            PRJ_Tabella_RIEMPIMENTIevo.RICALCOLO_LUNGHEZZA_CAVO(PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString)
            PRJ_Tabella_RIEMPIMENTIevo.Aggiorna_Dati_Griglia()
            FillingAlert()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim currentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim BGA_Prj_Err As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"

            MsgBox(BGA_Prj_Err, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & BGA_Prj_Err)

            Clipboard.Clear()
            Clipboard.SetText(BGA_Prj_Err)
        End Try
    End Sub

    ''' <summary>
    ''' Repoints the fill row selected on the main form to the route selected here. It then updates
    ''' the fill of the new route and of the route the row used before.
    ''' </summary>
    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click

        Try
            Application.DoEvents()
            Dim PERCORSO As String = Nothing
            Dim RIEMPIMENTO_PERCORSO As String = Nothing
            Dim TIPO_PERCORSO As String = Nothing
            Dim DIMENSIONE_PERCORSO As String = Nothing
            Dim LUNGHEZZA_PERCORSO As String = Nothing
            Dim LIVELLO_PERCORSO As String = Nothing

            '''''' SALVATAGGIO POSIZIONE TABELLA RIEMPIMENTI PER SUCCESSIVA RIPOSIZIONE
            Dim POS_GRDF As Integer = PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Row

            ''' AGGIORNAMENTO DATABASE PERCORSI PRIMA DI AGGIUNGERE NUOVO RIEMPIMENTO
            Update_DataBASE()

            Me.Cursor = Cursors.WaitCursor

            ''' VERIFICA PRESENZA DEL LIVELLO CAVO NEL LIVELLO PERCORSO SELEZIONATO
            If C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString <> "-" Then
                Dim LISTA_CAVIFERRO() As String = Split(C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString, "-")
                Dim BGA_MATCH_Level As Boolean = False
                For k As Integer = 0 To LISTA_CAVIFERRO.Count - 1
                    If PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("LIVELLO_CAVO").Value.ToString = LISTA_CAVIFERRO(k) Then BGA_MATCH_Level = True
                Next
                If BGA_MATCH_Level = False Then
                    MsgBox("Cabletray not correct for current cable (Verify Noise Level) ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ''' VERIFICA PRESENZA DEL PERCORSO SELEZIONATO
            If C1TrueDBGrid1.Columns("PERCORSO").Value.ToString <> "" Then
                If PRJ_Tabella_RIEMPIMENTIevo.Ricerca_PERCORSO(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString) <> -1 Then
                    MsgBox("Cabletray existing in current routing ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ''' riposizionamento TABELLA RIEMPIMENTI nella posizione originale
            PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Row = POS_GRDF
            ' Keeps the route the fill row uses now, so it can be recalculated after the row no
            ' longer points to it.
            Dim BGA_PercorsoTmp As String = PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Columns("PERCORSO").Value.ToString

            '''''' AGGIORNAMENTO DATABASE CAVI PRIMA DI AGGIUNGERE NUOVO RIEMPIMENTO
            PRJ_Tabella_RIEMPIMENTIevo.Update_DataBASE_RIEMPIMENTI()

            '''''' AGGIORNAMENTO PERCORSO RIEMPIMENTO PER IL CAVO
            PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Columns("PERCORSO").Value = C1TrueDBGrid1.Columns("PERCORSO").Value

            If C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "P" Then
                PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Columns("REVISIONE_RIEMPIMENTO").Value = My.Settings.REV_tp
            ElseIf C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "Z" Then
                PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Columns("REVISIONE_RIEMPIMENTO").Value = My.Settings.REV_tp
            ElseIf C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper = "T" Then
                PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid2.Columns("REVISIONE_RIEMPIMENTO").Value = My.Settings.REV_tt
            End If

            PRJ_Tabella_RIEMPIMENTIevo.Update_DataBASE_RIEMPIMENTI()

            ' Recalculates or marks the new route, the current row of this grid, with the same
            ' rule as the insert button.
            If CheckBox1.Checked = True Then
                PERCORSO = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
                RIEMPIMENTO_PERCORSO = C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString
                TIPO_PERCORSO = C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString.ToUpper
                DIMENSIONE_PERCORSO = C1TrueDBGrid1.Columns("DIMENSIONE_PERCORSO").Value.ToString
                LUNGHEZZA_PERCORSO = C1TrueDBGrid1.Columns("LUNGHEZZA_PERCORSO").Value.ToString
                LIVELLO_PERCORSO = C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString
                C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value = Ricalcolo_Riempimento(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
            Else
                C1TrueDBGrid1.Columns("MARKER").Value = True
            End If
            ToolStripButton1.Enabled = True

            ''' AGGIORNAMENTO RIEMPIEMENTO PERCORSO
            PERCORSO = Nothing
            RIEMPIMENTO_PERCORSO = Nothing
            TIPO_PERCORSO = Nothing
            DIMENSIONE_PERCORSO = Nothing
            LUNGHEZZA_PERCORSO = Nothing

            '''''' ricerca percorso in griglia 1, per correggere eventuali modifiche
            Dim POS_percorso As Integer = Ricerca_PERCORSO(BGA_PercorsoTmp)

            If CheckBox1.Checked = True Then
                If POS_percorso <> -1 Then
                    ' When the old route is in the grid, its fill is recalculated in place from
                    ' that row's values and saved.
                    PERCORSO = C1TrueDBGrid1(POS_percorso, "PERCORSO").ToString
                    RIEMPIMENTO_PERCORSO = C1TrueDBGrid1(POS_percorso, "RIEMPIMENTO_PERCORSO").ToString
                    TIPO_PERCORSO = C1TrueDBGrid1(POS_percorso, "TIPO_PERCORSO").ToString.ToUpper
                    DIMENSIONE_PERCORSO = C1TrueDBGrid1(POS_percorso, "DIMENSIONE_PERCORSO").ToString
                    LUNGHEZZA_PERCORSO = C1TrueDBGrid1(POS_percorso, "LUNGHEZZA_PERCORSO").ToString
                    LIVELLO_PERCORSO = C1TrueDBGrid1(POS_percorso, "LIVELLO_PERCORSO").ToString
                    C1TrueDBGrid1(POS_percorso, "RIEMPIMENTO_PERCORSO") = Ricalcolo_Riempimento(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                    Update_DataBASE()
                Else
                    ' procede in ogni caso ad inserire il riempimento, caricando il percorso dal Database
                    Dim DB_Select As String = "Select * From TABELLA_PERCORSI WHERE PERCORSO = ? ORDER BY ID "
                    Dim DB_Conn As System.Data.OleDb.OleDbConnection

                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        DB_Conn = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        DB_Conn = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If

                    DB_Conn.Open()
                    Try
                        Dim ds As New DataSet

                        Dim da As New System.Data.OleDb.OleDbDataAdapter(DB_Select, DB_Conn)
                        da.SelectCommand.Parameters.AddWithValue("@PERCORSO", BGA_PercorsoTmp)
                        da.Fill(ds, "TMP_TABLE")

                        ' True when the query returned at least one row. Zero rows means the route
                        ' is missing from the database and only a message is shown.
                        If ds.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                            PERCORSO = ds.Tables("TMP_TABLE").Rows(0).Item("PERCORSO").ToString
                            RIEMPIMENTO_PERCORSO = ds.Tables("TMP_TABLE").Rows(0).Item("RIEMPIMENTO_PERCORSO").ToString
                            TIPO_PERCORSO = ds.Tables("TMP_TABLE").Rows(0).Item("TIPO_PERCORSO").ToString
                            DIMENSIONE_PERCORSO = ds.Tables("TMP_TABLE").Rows(0).Item("DIMENSIONE_PERCORSO").ToString
                            LUNGHEZZA_PERCORSO = ds.Tables("TMP_TABLE").Rows(0).Item("LUNGHEZZA_PERCORSO").ToString
                            LIVELLO_PERCORSO = ds.Tables("TMP_TABLE").Rows(0).Item("LIVELLO_PERCORSO").ToString

                            Ricalcolo_Riempimento_Percorso(PERCORSO, RIEMPIMENTO_PERCORSO, TIPO_PERCORSO, DIMENSIONE_PERCORSO, LUNGHEZZA_PERCORSO, LIVELLO_PERCORSO)
                        Else
                            MsgBox("Attention cabletray: " & BGA_PercorsoTmp & " not present in database... ", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Pelrerio Info")

                        End If
                    Finally
                        DB_Conn.Close()
                        DB_Conn.Dispose()
                    End Try
                End If
            Else
                ' Without recalculation, the old route is only marked. This is done in the grid
                ' row when loaded, or else directly in the table.
                If POS_percorso <> -1 Then
                    C1TrueDBGrid1(POS_percorso, "MARKER") = True
                Else

                    ' aggiornamento diretto DB se non presente in tabella1
                    Dim BGA_Update As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.MARKER = True WHERE (((TABELLA_PERCORSI.PERCORSO)=?)); "
                    Dim cnDb As System.Data.OleDb.OleDbConnection = Nothing

                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        cnDb = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        cnDb = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If

                    cnDb.Open()
                    Try
                        Using cmdTemp As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(BGA_Update, cnDb)
                            cmdTemp.Parameters.AddWithValue("@PERCORSO", BGA_PercorsoTmp)
                            cmdTemp.ExecuteNonQuery()
                        End Using
                    Finally
                        cnDb.Close()
                        cnDb.Dispose()
                    End Try
                End If
            End If

            ''' Ricerca_PERCORSO dichiarazione cavi di riferimento
            Aggiorna_Riferimenti_Percorsi()

            ' Same closing steps as the insert button: refresh route references, then recalculate
            ' the cable length, refresh the main grid and run FillingAlert.
            PRJ_Tabella_RIEMPIMENTIevo.RICALCOLO_LUNGHEZZA_CAVO(PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Columns("CAVO").Value.ToString)
            PRJ_Tabella_RIEMPIMENTIevo.Aggiorna_Dati_Griglia()
            FillingAlert()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Dim currentMethod As Reflection.MethodBase = New StackFrame().GetMethod()
            Dim BGA_Prj_Err As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethod.Name & ")"

            MsgBox(BGA_Prj_Err, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & BGA_Prj_Err)

            Clipboard.Clear()
            Clipboard.SetText(BGA_Prj_Err)
        End Try
    End Sub

End Class
