' Shows cable rows from TABELLA_CAVI joined to CAPITOLI_TABELLA_CAVI in a bound C1TrueDBGrid,
' leaving out cables whose name starts with BRIDGE, with the descriptive cable columns locked and
' the rest editable. Every reload goes through Load_DataBASE, which replaces the form-level
' dataset, adapter and builder. The F3 and F4 searches, View All and form closing each call
' Verifica_Modifiche_DataBASE_CAVI first, so pending edits can be written through the current
' adapter before it is replaced. QRY_STRING_Order_WorkProgress holds the sort column: it is set to
' CAVO at load and appended to every query. Load also binds a plant-unit dropdown, records zoom
' baselines and a start time, and closing saves the grid layout and logs the session length.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports System.Drawing.Printing
Imports System.Reflection
Partial Public Class PRJ_Work_PROGRESSevo

    Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try

            ' The query text is stored before anything can fail, so it holds the last requested
            ' query even when Fill throws.
            QRY_LAST_Query_WorkProgress = QRY_STRING

            Dim DATA_BASE_PROFILE As String = QRY_STRING

            ' Each call replaces the form-level connection, and once Fill succeeds the dataset,
            ' adapter and builder, so after a failed query they still match the grid. Saves
            ' always go through the adapter of the most recent load, and unsaved edits in the
            ' previous dataset are dropped. That is why callers run
            ' Verifica_Modifiche_DataBASE_CAVI first.
            BGA_connection = New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            ' The connection is opened here and closed after binding; the Catch closes it too, so
            ' a failed Fill does not leave it open.
            BGA_connection.Open()

            Dim new_dataset As New DataSet
            Dim new_dataadapter As New System.Data.OleDb.OleDbDataAdapter(DATA_BASE_PROFILE, BGA_connection)
            Dim new_builder As New System.Data.OleDb.OleDbCommandBuilder(new_dataadapter)
            ' The new objects are assigned to the form fields only after Fill returns, so a bad
            ' query leaves the previous dataset and adapter paired.
            new_dataadapter.Fill(new_dataset, "TABELLA_CAVI")
            BGA_dataset = new_dataset
            BGA_dataadapter = new_dataadapter
            BGA_builder = new_builder

            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "TABELLA_CAVI"

            ' The grid is bound through BindingSource1, which is why the save methods call
            ' BindingSource1.EndEdit before checking the dataset for changes.
            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_CAVI", True)

            BGA_connection.Close()

            ' Locks eleven descriptive cable columns, so users can edit only the other columns.
            ' Each named column must be in the query result. A missing name throws into the Catch
            ' after the grid is already bound, and the columns after it stay unlocked.
            C1TrueDBGrid1.Splits(0).DisplayColumns("CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("CODICE_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("SEZIONE_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("TIPO_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DIAMETRO_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DA_QUADRO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DA_MORSETTIERA").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("A_QUADRO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("A_MORSETTIERA").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("LIVELLO_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("LUNGHEZZA_TOTALE").Locked = True

        Catch ex As Exception
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            Cursor = Cursors.Default
            ' The error text adds the form name and the running method's name from the stack
            ' frame. It is shown, logged with RegistrazioneEVENTO and copied to the clipboard. The
            ' same pattern repeats in most handlers below.
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    Sub Load_DataBASE_Dropdown_1(ByVal QRY_STRING As String)
        Try

            Dim DATA_BASE_PROFILE As String = QRY_STRING

            ' These locals hide the form-level fields of the same names, so the dropdown's dataset
            ' is separate and the cable save methods never touch it.
            Using BGA_connection As New System.Data.OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                BGA_connection.Open()
                Dim BGA_dataset As New DataSet
                Dim BGA_dataadapter As New System.Data.OleDb.OleDbDataAdapter(DATA_BASE_PROFILE, BGA_connection)
                Dim BGA_builder As New System.Data.OleDb.OleDbCommandBuilder(BGA_dataadapter)
                BGA_dataadapter.Fill(BGA_dataset, "Dropdown_1")
                BindingSource2.DataSource = BGA_dataset
                BindingSource2.DataMember = "Dropdown_1"

                C1TrueDBDropdown1.DataSource = BindingSource2
                C1TrueDBDropdown1.SetDataBinding(BindingSource2, "Dropdown_1", True)

                BGA_connection.Close()
            End Using

            C1TrueDBDropdown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' DimW holds the form width as text, which the Load handler sets before calling this
            ' method. The list is a quarter of that width; for example, a width of 1200 gives 300.
            ' Calling it before DimW is set makes CInt throw, and the Catch handles it.
            C1TrueDBDropdown1.Width = CInt(DimW.Text) / 4
            ' PU is the value written into the grid cell when a dropdown row is picked.
            C1TrueDBDropdown1.ValueMember = "PU"
            ' The grid column the list serves (the original named it in the grid's designer column data).
            C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO").DropDown = C1TrueDBDropdown1

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            ' Unlike the other handlers, this Catch does not call RegistrazioneEVENTO, so dropdown
            ' load errors are only shown and copied.
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "OneHAND error information ...")
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to save pending edits, and saves if the user answers Yes. Callers run it before
    ''' Load_DataBASE replaces the dataset, and before the form closes.
    ''' </summary>
    Sub Verifica_Modifiche_DataBASE_CAVI()
        Try
            ' DoEvents lets pending UI messages finish. EndEdit then moves the grid's current edit
            ' into the dataset, so an edit still in progress is counted by GetChanges.
            Application.DoEvents()

            ' salvare dati VALORE
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row is added, modified or deleted, so the prompt
            ' appears only when there is something to save.
            If Not (IsNothing(BGA_dataset.GetChanges)) Then
                Dim AnswerButton As DialogResult = MessageBox.Show("The CABLE database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If AnswerButton = System.Windows.Forms.DialogResult.Yes Then
                    ' With AcceptChangesDuringUpdate set, each written row is marked unchanged, so
                    ' a later GetChanges check does not prompt for the same edits again.
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
                End If
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending edits without asking, using the same EndEdit, GetChanges and Update steps as
    ''' Verifica_Modifiche_DataBASE_CAVI.
    ''' </summary>
    Sub Update_DataBASE()
        Try

            Application.DoEvents()

            Cursor = Cursors.WaitCursor

            ' salvare dati VALORE
            BindingSource1.EndEdit()

            If Not (IsNothing(BGA_dataset.GetChanges)) Then
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "TABELLA_CAVI")

                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row's CAVO value into the USER_CABLE setting and the ribbon button, and
    ''' shows the current row and column. An error, such as a null CAVO value, goes to the Catch.
    ''' </summary>
    Sub Aggiorna_Dati_Griglia()
        Try

            My.Settings.USER_CABLE = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            RibbonButton1.Text = My.Settings.USER_CABLE

            ' Row and Col are zero-based and are shown one-based; row index 0 is shown as "Row 1".
            RibbonLabel1.Text = "Row " & C1TrueDBGrid1.Row + 1
            RibbonLabel2.Text = "Col " & C1TrueDBGrid1.Col + 1

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row index whose column 0 text starts with the given string, ignoring case,
    ''' or -1. It moves the grid's current row at each step, so a match is left selected.
    ''' </summary>
    Private Function Ricerca_STRINGA_C1GRID(ByVal Stringa_C1GRID As String)
        Try
            Dim N_records As Integer = CInt(C1TrueDBGrid1.Splits(0).Rows.Count) - 1
            ' esclusione ultima riga
            Dim i As Integer = 0
            Cursor = Cursors.WaitCursor
            ' The loop stops before index Count-1. With 5 rows, N_records is 4, and rows 0 to 3
            ' are checked.
            While i <> N_records
                C1TrueDBGrid1.Row = i
                ' If a checked cell is shorter than the search text, Substring throws and the
                ' Catch returns -1 without looking at later rows.
                If C1TrueDBGrid1(i, 0).ToString.Substring(0, Stringa_C1GRID.Length).ToUpper = Stringa_C1GRID.ToUpper Then
                    Exit While
                End If
                i = i + 1
            End While
            If i <> N_records Then
                Return i
            Else
                Return -1
            End If
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the index of the first row whose CAVO equals the argument, ignoring case, or -1.
    ''' Unlike Ricerca_STRINGA_C1GRID, it does not move the current row.
    ''' </summary>
    Public Function Ricerca_CAVO(ByVal CAVO As String)
        Try
            Dim N_records As Integer = CInt(C1TrueDBGrid1.Splits(0).Rows.Count) - 1
            ' esclusione ultima riga
            Dim i As Integer = 0
            If N_records <> -1 Then
                ' The bound is inclusive, so the last row is checked too. With 3 rows, N_records
                ' is 2 and rows 0, 1 and 2 are compared. An empty grid gives N_records -1 and
                ' returns -1 right away.
                While Not (i > N_records)
                    If C1TrueDBGrid1(i, "CAVO").ToString.ToUpper = CAVO.ToUpper Then
                        Return i
                    End If
                    i = i + 1
                End While
                Return -1
            Else
                Return -1
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Close raises FormClosed, whose handler prompts to save edits and saves the layout.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Close()
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            ' The PDF goes to the project folder, named from the project name and the REV_rm
            ' setting. The confirmation message repeats the file name but not the folder.
            Cursor = Cursors.WaitCursor

            'converte PDF
            C1TrueDBGrid1.ExportToPDF(My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME + " (PRJ System db Reel Rev." + My.Settings.REV_rm + ").pdf")
            MsgBox("Export to PDF:" + " " + My.Settings.ProjectNAME + " (" + "PRJ System db Reel Rev." + My.Settings.REV_rm + ")" + ".pdf" + " " + "successfully completed ...", MsgBoxStyle.Information)

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the filter dropdowns on every column. The state is read before Checked is flipped at
    ''' the end: when unchecked, filters are turned on and the item becomes checked.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            Dim MAX_colonne As Integer = CInt(C1TrueDBGrid1.Columns.Count) - 1
            For col As Integer = 0 To MAX_colonne Step +1
                If Not (ToolStripMenuItem1.Checked) Then
                    C1TrueDBGrid1.Columns(col).FilterDropdown = True
                    C1TrueDBGrid1.Columns(col).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(col).FilterDropdown = False
                    C1TrueDBGrid1.Columns(col).FilterMultiSelect = False
                End If
            Next
            ToolStripMenuItem1.Checked = Not ToolStripMenuItem1.Checked
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the whole unfiltered list again with the current sort order. Exceptions here are
    ''' dropped with no message or log.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            Application.DoEvents()

            Cursor = Cursors.WaitCursor

            ' Reset Filtro
            For col As Int32 = 0 To C1TrueDBGrid1.Columns.Count - 1
                ' Clears each column's filter text and stops applying it, so grid-side filters do
                ' not hide rows of the reloaded data.
                Me.C1TrueDBGrid1.Columns(col).FilterText = ""
                Me.C1TrueDBGrid1.Columns(col).FilterApplyText = False
            Next

            Dim QRY_STRING As String = "SELECT TABELLA_CAVI.* " &
                  "FROM TABELLA_CAVI INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO " &
                  "WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) " &
                  "ORDER BY " + QRY_STRING_Order_WorkProgress

            ' The save prompt runs before Load_DataBASE replaces the dataset; otherwise unsaved
            ' edits would be lost.
            Verifica_Modifiche_DataBASE_CAVI()

            Load_DataBASE(QRY_STRING)

            Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' F3 searches the current column, and F4 searches every column. Both reload the grid with a
    ''' LIKE filter added to the base query.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try

            Dim SEARCH As String, CAMPO_NAME As String, CAMPO_DATA As String

            If Not e.Alt And e.KeyCode = Keys.F3 Then

                Verifica_Modifiche_DataBASE_CAVI()

                ' CAMPO_NAME is the current cell's value, used as the InputBox default. CAMPO_DATA
                ' is the column's data field name, used in the SQL.
                CAMPO_NAME = C1TrueDBGrid1.Columns.Item(C1TrueDBGrid1.Col).Value.ToString
                CAMPO_DATA = C1TrueDBGrid1.Columns.Item(C1TrueDBGrid1.Col).DataField.ToString
                Dim NUMERO_COLONNA As Integer = C1TrueDBGrid1.Col
                SEARCH = InputBox("Enter text to search for in the current field." & vbCrLf & vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", CAMPO_NAME)
                ' An asterisk becomes the SQL LIKE wildcard %. For example, ab* becomes ab%, which
                ' matches values starting with ab. A single * gives Like '%', which keeps every
                ' row whose field is not Null.
                SEARCH = Replace(SEARCH, "*", "%")
                ' InputBox returns an empty string on Cancel. Comparing a string to Nothing treats
                ' it as empty, so Cancel or empty input ends the handler.
                If SEARCH = Nothing Then Exit Sub
                ' Single quotes are doubled so the text stays inside the quoted SQL literal. For
                ' example, O'Neil becomes O''Neil.
                SEARCH = Replace(SEARCH, "'", "''")

                Cursor = Cursors.WaitCursor

                Dim QRY_STRING As String = "SELECT TABELLA_CAVI.* " &
                                            "FROM TABELLA_CAVI INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO " &
                                            "WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) AND " + CAMPO_DATA + " Like '" & SEARCH & "' " &
                                            "ORDER BY " + QRY_STRING_Order_WorkProgress

                Load_DataBASE(QRY_STRING)

                ' Refreshes the USER_CABLE setting and the ribbon row and column labels for the
                ' newly loaded data.
                Aggiorna_Dati_Griglia()

                Cursor = Cursors.Default

            End If

            ' The save prompt runs before the network check, so pending edits can be saved even
            ' when the search is refused.
            If Not e.Alt And e.KeyCode = Keys.F4 Then

                Verifica_Modifiche_DataBASE_CAVI()

                ' When the ProjectNAME_NETWORK_VERSION setting is on, F4 only shows a message and
                ' does not search.
                If My.Settings.ProjectNAME_NETWORK_VERSION Then
                    MsgBox("Filter active only in single user session ...", vbInformation, "Pelrerio Info")
                    Exit Sub
                End If

                CAMPO_NAME = C1TrueDBGrid1.Columns.Item(C1TrueDBGrid1.Col).Value.ToString
                CAMPO_DATA = C1TrueDBGrid1.Columns.Item(C1TrueDBGrid1.Col).DataField.ToString
                Dim NUMERO_COLONNA As Integer = C1TrueDBGrid1.Col
                SEARCH = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf & vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf & vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf & vbCrLf, "Pelrerio Info", CAMPO_NAME)
                SEARCH = Replace(SEARCH, "*", "%")
                If SEARCH = Nothing Then Exit Sub
                SEARCH = Replace(SEARCH, "'", "''")

                Dim QRY_STRING As String = "SELECT TABELLA_CAVI.* " &
                                            "FROM TABELLA_CAVI INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO " &
                                            "WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) AND ("
                Dim FILTER_STRING As String = vbNullString
                ' One LIKE term per grid column, with OR between terms and none after the last.
                ' Example with columns CAVO and TIPO_CAVO and search x%: TABELLA_CAVI.CAVO LIKE
                ' 'x%' OR TABELLA_CAVI.TIPO_CAVO LIKE 'x%')
                For col As Int32 = 0 To C1TrueDBGrid1.Columns.Count - 1
                    ' The last column closes the parenthesis opened after AND, so the OR group is
                    ' wrapped as one condition next to the BRIDGE exclusion.
                    If col = (C1TrueDBGrid1.Columns.Count - 1) Then
                        FILTER_STRING = FILTER_STRING + "TABELLA_CAVI." + C1TrueDBGrid1.Columns(col).DataField.ToString + " LIKE '" & SEARCH & "') "
                    Else
                        FILTER_STRING = FILTER_STRING + "TABELLA_CAVI." + C1TrueDBGrid1.Columns(col).DataField.ToString + " LIKE '" & SEARCH & "' " + "OR "
                    End If
                Next
                ' The sort order is still QRY_STRING_Order_WorkProgress, not the column the search
                ' started from.
                QRY_STRING = QRY_STRING + FILTER_STRING + "ORDER BY " + QRY_STRING_Order_WorkProgress

                Load_DataBASE(QRY_STRING)

                Aggiorna_Dati_Griglia()

            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            Clipboard.SetText(MSG_ERR)
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
        End Try

    End Sub

    ''' <summary>
    ''' On close: prompt to save edits, save the grid layout, log the close and the session length,
    ''' then hide the form.
    ''' </summary>
    Private Sub PRJ_Tabella_PERCORSIevo_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' The layout is saved only when Zoom100 is checked, so the stored layout, which Load
            ' reads back, holds the unzoomed sizes.
            Verifica_Modifiche_DataBASE_CAVI()

            ' salva layout griglia
            If Zoom100.Checked Then C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath + "\" + "Cevo.PRJ_WOR_PRO.Grd-01.xml")

            RegistrazioneEVENTO("CLOSE " + Me.Text)
            ' The session length is the number of whole minute boundaries between the start time
            ' in StartUP_Label and now. For example, a form opened at 10:00:40 and closed at
            ' 11:30:10 logs 90. Both times are written and parsed with the current culture.
            RegistrazioneSTATISTICA(" (" + StartUP_Label.Text + ")-(" + Date.Now.ToString + ")" + " " + " | " + "Working AREA: " + Me.Text + " " + "| Working TIME minutes: " + DateDiff(DateInterval.Minute, Date.Parse(StartUP_Label.Text), Date.Now).ToString)

            ' Hiding the form is the last step, after logging, so the Catch can still report
            ' errors against a visible form.
            Me.Visible = False

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters here: the start time is recorded, the grid is bound and its layout loaded,
    ''' data is loaded, then zoom baselines are captured, then the dropdown is loaded after DimW is
    ''' set.
    ''' </summary>
    Private Sub PRJ_Tabella_PERCORSIevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()

            Cursor = Cursors.WaitCursor

            ' Open record
            StartUP_Label.Visible = False
            ' This hidden label stores the open time as text, and FormClosed parses it back to
            ' compute minutes worked.
            StartUP_Label.Text = Date.Now.ToString

            RibbonComboBox1.SelectedIndex = 0

            C1TrueDBGrid1.DataSource = BindingSource1

            ' The layout is applied to the grid bound to BindingSource1 before data arrives, so
            ' the saved column widths and styles are in place for the first load.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath + "\" + "Cevo.PRJ_WOR_PRO.Grd-01.xml")

            ' This sets the sort column used by this query and by every later reload from View
            ' All, F3 and F4.
            QRY_STRING_Order_WorkProgress = "CAVO"

            Dim QRY_STRING As String = "SELECT TABELLA_CAVI.*" + " FROM TABELLA_CAVI " +
                                       "INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) ORDER BY " + QRY_STRING_Order_WorkProgress

            Load_DataBASE(QRY_STRING)

            Aggiorna_Dati_Griglia()

            Cursor = Cursors.Default

            ' A count of zero means no cable row had a matching QUADRO in CAPITOLI_TABELLA_CAVI,
            ' because the inner join drops them; hence the hint about the chapter table.
            If BindingSource1.Count - 1 = -1 Then
                MsgBox("Please check 'Table of cable CHAPTER' if the data table is empty ...", MsgBoxStyle.Information, "Pelrerio Info")
            End If

            ' Reads the current size, turns docking off, applies the same size again and moves the
            ' form to the top-left corner, so the form keeps its size once docking is off.
            Dim ScreenWidth As Integer = Me.Size.Width
            Dim ScreenHeight As Integer = Me.Size.Height

            Me.Dock = DockStyle.None
            Me.Size = New Size(ScreenWidth, ScreenHeight)
            Me.Location = New Point(0, 0)

            ' The hidden labels DimW and DimH keep the width and height as text;
            ' Load_DataBASE_Dropdown_1 reads DimW to size the dropdown.
            DimW.Text = ScreenWidth.ToString
            DimW.Visible = False
            DimH.Text = ScreenHeight.ToString
            DimH.Visible = False

            ' This dropdown button is enabled only for the two user names checked below, and
            ' disabled for everyone else.
            ToolStripDropDownButton2.Enabled = False
            If My.Settings.User_NAME = "USR_A" Then ToolStripDropDownButton2.Enabled = True
            If My.Settings.User_NAME = "USR_B" Then ToolStripDropDownButton2.Enabled = True

            Dim FONT_COLUMN_PROSPETTIVA1_WIDTH As Integer = CInt(System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width * 15 / 567 / 2.54)

            DimW.Visible = False
            DimH.Visible = False

            C1TrueDBGrid1.VisualStyle = CType(My.Settings.BGA_VisualStyle, C1.Win.C1TrueDBGrid.VisualStyle)

            '--------------------------------- ZOOM GRID -----------------------------------

            ' Init Global parameter for Zoom In/Out

            RibbonProgressBar1.Visible = False

            ' Captures each column width, the row height, the record selector width and the Normal
            ' font size after the layout and data are loaded, as the baseline values for zooming.
            For Each dc As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(dc.Width)
            Next
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            ' Zoom   ------------------------------------------ 

            Dim QRY_STRING_Dropdown_1 = "SELECT TABELLA_PLANT_UNIT.* " + "FROM TABELLA_PLANT_UNIT " + "ORDER BY TABELLA_PLANT_UNIT.PU, TABELLA_PLANT_UNIT.PU_DESCRIZIONE; "

            ' The plant-unit list is sorted by PU and then by description, and it is bound as the
            ' dropdown of the WP_AREA_IMPIANTO grid column.
            Load_DataBASE_Dropdown_1(QRY_STRING_Dropdown_1)

            ' The open is logged only after every load step succeeds; a failure earlier logs an
            ' error instead.
            RegistrazioneEVENTO("OPEN " + Me.Text)

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim currentMethodName As MethodBase = New StackFrame().GetMethod()
            Dim MSG_ERR As String = ex.Message + ControlChars.CrLf + "(" + Me.Name + " - " + currentMethodName.Name + ")"
            MsgBox(MSG_ERR, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + MSG_ERR)
            Clipboard.Clear()
            Clipboard.SetText(MSG_ERR)
        End Try
    End Sub

End Class
