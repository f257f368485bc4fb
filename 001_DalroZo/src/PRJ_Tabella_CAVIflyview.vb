' Shows the cable table in a zoomable, filterable grid, next to project notes and the list of tray
' paths for the selected cable, and pushes the current selection to other open forms. Every grid
' query goes through Load_DataBASE, which refills the grid from a SELECT built from the BRIDGE
' toggle, an optional search pattern and the ORDER BY text in FLY_QRY_STRING_Order, which
' RibbonComboBox1 sets. After each reload or row move, Aggiorna_Riferimenti_Cavi copies the
' current cable and cell into the text boxes, and RicercaPercorsiCavo refills ListBox1 from
' TABELLA_RIEMPIMENTI. SearchCable, SearchCabletray and Button6 then hand the TextBox1 or ListBox1
' value to the matching forms if they are open. Zoom always scales from baseline sizes captured
' once during Load.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports System.IO

Public Class PRJ_Tabella_CAVIflyview
    ''' <summary>
    ''' Connection, adapter, dataset and builder behind the grid; Load_DataBASE replaces all four on
    ''' every call, so they only ever describe the latest query.
    ''' </summary>
    Dim BGA_connection As OleDbConnection
    Dim BGA_dataadapter As OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As OleDbCommandBuilder

    Dim BGA_connection_db2 As OleDbConnection
    Dim BGA_dataadapter_db2 As OleDbDataAdapter
    Dim BGA_dataset_db2 As DataSet
    Dim BGA_builder_db2 As OleDbCommandBuilder

    ''' <summary>
    ''' ORDER BY column list appended to every grid query. It starts as Nothing and gets its first
    ''' value when Load sets RibbonComboBox1 to index 0.
    ''' </summary>
    Dim FLY_QRY_STRING_Order As String = Nothing

    ''' <summary>
    ''' Zoom baseline: row height, record selector width, font size and column widths as they stood
    ''' after the first load. BGA_Fly_Zoom multiplies these, never the current sizes, so zoom steps
    ''' do not compound.
    ''' </summary>
    Private BGA_Zoom_rowHeight As Integer
    Private BGA_Zoom_recSelWidth As Integer
    Private BGA_Zoom_fontSize As Single
    ''' <summary>
    ''' Holds one Single per display column of split 0, in display order; BGA_Fly_Zoom reads it by
    ''' the same index, so the display column count must not change after Load.
    ''' </summary>
    Private BGA_Zoom_colWidths As New ArrayList

    ''' <summary>
    ''' Runs QRY_STRING and rebinds the grid to the result as table TABELLA_CAVI_FLY. Each call
    ''' builds a new dataset, so the grid shows only the rows of this query.
    ''' </summary>
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            ' The query is written to the BGA_LastQRY_CABLE setting before it runs, so the setting
            ' holds it even when the fill fails.
            My.Settings.BGA_LastQRY_CABLE = QRY_STRING

            Dim BGA_SelectSQL As String = QRY_STRING

            BGA_connection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            BGA_connection.Open()

            BGA_dataset = New DataSet
            BGA_dataadapter = New OleDbDataAdapter(BGA_SelectSQL, BGA_connection)

            ' The builder is attached to the adapter so insert, update and delete commands can be
            ' derived from this single-table SELECT.
            BGA_builder = New OleDbCommandBuilder(BGA_dataadapter)
            ' The table name given here must match the DataMember on BindingSource1 and the member
            ' passed to SetDataBinding.
            BGA_dataadapter.Fill(BGA_dataset, "TABELLA_CAVI_FLY")

            BindingSource1.DataSource = BGA_dataset
            BindingSource1.DataMember = "TABELLA_CAVI_FLY"

            C1TrueDBGrid1.DataSource = BindingSource1
            ' The True argument keeps the existing column layout, including the one restored from
            ' the XML file in Load, instead of regenerating columns from the new table.
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_CAVI_FLY", True)

            ' The filled dataset is disconnected, so the connection is closed as soon as Fill
            ' returns.
            BGA_connection.Close()

        Catch ex As Exception
            ' Closes the connection if the failure came after Open, such as a bad SQL text during
            ' Fill.
            If BGA_connection IsNot Nothing Then BGA_connection.Close()
            ' Every handler in this form uses this error shape: reset the cursor, build a message
            ' with the form name and the failing method (taken from the current stack frame), put
            ' it on the clipboard in place of what the user had there, show it and log it through
            ' RegistrazioneEVENTO. Nothing is rethrown, so callers carry on after the message.
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Copies the CAVO value of the current row into TextBox1 and the value of the current cell
    ''' into TextBox2. TextBox1 is what SearchCable and Button4 later use.
    ''' </summary>
    Public Sub Aggiorna_Riferimenti_Cavi()
        Try
            TextBox1.Text = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            TextBox2.Text = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    Private Sub PRJ_Tabella_CAVIevo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The layout is saved only at zoom index 5 (factor 1), so the XML keeps unscaled
            ' column widths for LoadLayout next time.
            If RibbonComboBox2.SelectedIndex = 5 Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_CAVfly.Grd-01.xml")
            End If
            RegistrazioneEVENTO("CLOSE " & Text)
            Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: layout, sort choice, first query, cell style, zoom baseline, filter
    ''' dropdowns, notes, then zoom 100% and the side panels for the first row.
    ''' </summary>
    Private Sub PRJ_Tabella_CAVIflyview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Setting the splitter distance to the full container width pushes the splitter to the
            ' far edge when the form opens.
            SplitContainer1.SplitterDistance = SplitContainer1.Width
            Text = "Fly view" + " [" + My.Settings.ProjectNAME + "]"

            C1TrueDBGrid1.DataSource = BindingSource1
            ' The layout is loaded before any data is bound; Load_DataBASE then binds with the
            ' layout kept.
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_CAVfly.Grd-01.xml")

            ' Setting index 0 raises RibbonComboBox1_SelectedIndexChanged, which fills
            ' FLY_QRY_STRING_Order with "CAVO, DA_QUADRO, A_QUADRO". This must run before the
            ' SELECT below is built, or its ORDER BY would have no columns.
            RibbonComboBox1.SelectedIndex = 0

            Dim BGA_SelectSQL As String
            BGA_SelectSQL = "SELECT * FROM TABELLA_CAVI "

            ' The BRIDGE toggle splits the table in two: pressed shows only CODICE_CAVO values
            ' starting with BRIDGE, released shows all the others. Every query in this form starts
            ' with one of these two clauses.
            If RibbonToggleButton1.Pressed Then
                BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
            Else
                BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "

            End If
            BGA_SelectSQL = BGA_SelectSQL + "ORDER BY " & FLY_QRY_STRING_Order
            Load_DataBASE(BGA_SelectSQL)

            ' Bold black-on-lime style for cells of display column 2 that match the regular
            ' expression "C.Evo", where "." matches any single character. Button1, the marker
            ' toggle and the "%" search branches rebuild this same style after clearing markers.
            Dim style1 As New C1.Win.C1TrueDBGrid.Style()
            Dim newFont1 As New Font(style1.Font, FontStyle.Bold)
            style1.Font = newFont1
            style1.BackColor = Color.LimeGreen
            style1.ForeColor = Color.Black

            C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, style1, "C.Evo")

            '*** Zoom
            Dim column As C1DisplayColumn
            ' The baseline is read after the layout is loaded and the data is bound, so it
            ' reflects the saved widths rather than designer defaults.
            For Each column In C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(column.Width))
            Next
            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            ' k starts at 0 and runs up to Columns.Count - 1, turning on multi-select filter
            ' dropdowns for every column. With no columns, i + 1 is 0 and the loop is skipped.
            Dim i As Integer = C1TrueDBGrid1.Columns.Count - 1
            Dim k As Integer

            While k <> i + 1
                C1TrueDBGrid1.Columns(k).FilterDropdown = True
                C1TrueDBGrid1.Columns(k).FilterMultiSelect = True
                k += 1
            End While

            ' Notes live in ProjectNAME.rtf inside ProjectNAME_FOLDER, the same path Button8 saves
            ' to; if it is missing, the box starts with a plain "NOTE Project" header.
            Dim myFile_rtf As New FileInfo(My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME + ".rtf")
            If myFile_rtf.Exists Then
                RichTextBox1.LoadFile(My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME + ".rtf")
            Else
                RichTextBox1.Text = "NOTE Project: " + My.Settings.ProjectNAME + vbCrLf
            End If

            ' Index 5 maps to factor 1 in RibbonComboBox2_SelectedIndexChanged, so the grid opens
            ' at the baseline size. It must come after the baseline capture above, because before
            ' that every baseline value is zero.
            RibbonComboBox2.SelectedIndex = 5

            ' Fills the text boxes and the path list for whichever row the grid lands on after the
            ' first query.
            Aggiorna_Riferimenti_Cavi()
            RicercaPercorsiCavo(C1TrueDBGrid1.Columns("CAVO").Value.ToString)

            RegistrazioneEVENTO("OPEN " & Text)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Picks the ORDER BY column list for the next query. It does not reload, so the new order
    ''' shows after the next search, reset or BRIDGE toggle; an index outside 0 to 8 keeps the
    ''' previous list.
    ''' </summary>
    Private Sub RibbonComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RibbonComboBox1.SelectedIndexChanged

        Try
            If RibbonComboBox1.SelectedIndex = 0 Then
                FLY_QRY_STRING_Order = "CAVO, DA_QUADRO, A_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 1 Then
                FLY_QRY_STRING_Order = "DA_QUADRO, A_QUADRO, CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 2 Then
                FLY_QRY_STRING_Order = "A_QUADRO, DA_QUADRO, CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 3 Then
                FLY_QRY_STRING_Order = "DA_QUADRO, CAVO, A_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 4 Then
                FLY_QRY_STRING_Order = "A_QUADRO, CAVO, DA_QUADRO "

            ElseIf RibbonComboBox1.SelectedIndex = 5 Then
                FLY_QRY_STRING_Order = "QUADRO_RIFERIMENTO, CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 6 Then
                FLY_QRY_STRING_Order = "CODICE_CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 7 Then
                FLY_QRY_STRING_Order = "SEZIONE_CAVO "

            ElseIf RibbonComboBox1.SelectedIndex = 8 Then
                FLY_QRY_STRING_Order = "TIPO_CAVO "

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Scales row height, record selector width, font size and every column width by pcnt from the
    ''' stored baseline. Example: a baseline row height of 20 gives 30 at 1.5 and then 10 at 0.5,
    ''' not 15, because each call starts again from 20.
    ''' </summary>
    Private Sub BGA_Fly_Zoom(ByVal pcnt As Single)
        Try
            C1TrueDBGrid1.RowHeight = CInt(BGA_Zoom_rowHeight * pcnt)
            C1TrueDBGrid1.RecordSelectorWidth = CInt(BGA_Zoom_recSelWidth * pcnt)
            ' CInt rounds half to even, so a baseline width of 75 at 0.5 gives 37.5 and then 38.
            ' The font size is a Single and is scaled without rounding.
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, BGA_Zoom_fontSize * pcnt)

            Dim k As Integer
            ' Widths are matched by index to BGA_Zoom_colWidths; a display column beyond the
            ' stored count raises an error that the handler below reports.
            For k = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(k).Width = CInt(CSng(BGA_Zoom_colWidths(k)) * pcnt)
            Next

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Button4 copies the current cable code from TextBox1 and Button5 copies the current cell
    ''' value from TextBox2.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Clipboard.Clear()
            ' Clipboard.SetText refuses an empty string, so an empty TextBox1 ends in the error
            ' message instead of a copy.
            Clipboard.SetText(TextBox1.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Clipboard.Clear()
            Clipboard.SetText(TextBox2.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Writes the notes, formatting included, back to the same RTF path that Load reads,
    ''' overwriting any earlier file.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            RichTextBox1.SaveFile(My.Settings.ProjectNAME_FOLDER + "\" + My.Settings.ProjectNAME + ".rtf")
            MsgBox("Notes saved to file: " + My.Settings.ProjectNAME + ".rtf", MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
        End Try

    End Sub

    ''' <summary>
    ''' A double click behaves like Enter and Button2: it locates the TextBox1 cable in the other
    ''' open cable forms.
    ''' </summary>
    Private Sub C1TrueDBGrid1_DoubleClick(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.DoubleClick
        Try
            SearchCable()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard commands on the grid: Enter locates the cable in other forms, F3 searches the
    ''' current column, F9 repeats the saved REV_tc pattern on column 0, F4 searches every column,
    ''' Shift+F1 copies the current cell.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try

            ' REV holds the LIKE pattern, DE the prompt's default text (the current cell value)
            ' and A the database field name of the current column.
            Dim REV As String = Nothing
            Dim DE As String = Nothing
            Dim A As String = Nothing

            If e.Alt = False And e.KeyCode = Keys.Enter Then
                Button2_Click(sender, e)
            End If

            ' And binds tighter than Or, so this block runs for F3 without Alt, and for F9 whether
            ' or not Alt is held.
            If e.Alt = False And e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F9 Then

                If e.KeyCode = Keys.F3 Then
                    DE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString()
                    A = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                    Dim currentcol As Integer = C1TrueDBGrid1.Col
                    ' The prompt opens with the current cell value, so pressing OK at once
                    ' searches for exact matches of that value.
                    REV = InputBox("Enter text to search for in the current field." + vbCrLf + vbCrLf +
                                   "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." + vbCrLf + vbCrLf +
                                   "Digit a single asterisk to reorder the entire table according to the current field." + vbCrLf + vbCrLf, "Pelrerio Info", DE)
                    ' The user's "*" wildcard becomes the SQL LIKE "%" before the query is built.
                    ' Example: "W1*" becomes "W1%", and a single "*" becomes "%", which matches
                    ' every row and so only re-sorts.
                    REV = Replace(REV, "*", "%")
                    ' Cancel and an empty answer both return an empty string, which VB treats as
                    ' equal to Nothing, so no query runs.
                    If REV = Nothing Then Exit Sub
                End If

                If e.KeyCode = Keys.F9 Then
                    ' F9 moves to column 0 first, so A is that column's field and the marker below
                    ' lands on column 0.
                    C1TrueDBGrid1.Col = 0
                    DE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString()
                    A = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                    Dim currentcol As Integer = C1TrueDBGrid1.Col
                    REV = My.Settings.REV_tc
                End If

                Me.Cursor = Cursors.WaitCursor

                Dim BGA_SelectSQL As String
                BGA_SelectSQL = "SELECT * FROM TABELLA_CAVI "

                If RibbonToggleButton1.Pressed Then
                    BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
                Else
                    BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "

                End If

                ' Adds a filter on QUADRO_RIFERIMENTO for the user's board in the network version;
                ' F3 and F9 are the only queries in this form that add it.
                If My.Settings.ProjectNAME_NETWORK_VERSION Then
                    BGA_SelectSQL = BGA_SelectSQL & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & My.Settings.User_NETWORK_board & "' "
                End If

                ' Single quotes in the pattern are doubled so they stay inside the SQL literal.
                ' Example: field CAVO and REV "W1%" add "AND CAVO Like 'W1%' ORDER BY CAVO,
                ' DA_QUADRO, A_QUADRO".
                BGA_SelectSQL = BGA_SelectSQL & "AND " & A & " Like '" & Replace(REV, "'", "''") & "' "
                BGA_SelectSQL = BGA_SelectSQL + "ORDER BY " + FLY_QRY_STRING_Order
                Load_DataBASE(BGA_SelectSQL)

                ' The reload moves the grid, so the text boxes are refreshed to the new current
                ' row and cell.
                Aggiorna_Riferimenti_Cavi()

                ' A bare "%" pattern showed every row, so the code restores the default lime style
                ' instead of marking matches.
                If REV <> "%" Then

                    RibbonToggleButton2.Text = "Marker"
                    RibbonToggleButton2.Pressed = False
                    ' Clears earlier markers and the default lime style on columns 0 and 2, and
                    ' releases the marker toggle so its state matches the grid.
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                    C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)

                    Dim style2 As New C1.Win.C1TrueDBGrid.Style()
                    Dim newFont2 As New Font(style2.Font, FontStyle.Bold)
                    style2.Font = newFont2
                    style2.BackColor = Color.SkyBlue
                    style2.ForeColor = Color.Black

                    Dim STRINGA_Marker As String = Nothing
                    STRINGA_Marker = REV
                    ' Turns the SQL pattern into the marker regex: + - ( ) . are made literal,
                    ' then * and % become ".*" (any run of characters). "." must be escaped before %
                    ' turns into ".*" or the new dots would be bracketed too. Example: W1-2% gives
                    ' W1[-]2.*
                    STRINGA_Marker = Replace(STRINGA_Marker, "+", "[+]")
                    STRINGA_Marker = Replace(STRINGA_Marker, "-", "[-]")
                    STRINGA_Marker = Replace(STRINGA_Marker, "(", "[(]")
                    STRINGA_Marker = Replace(STRINGA_Marker, ")", "[)]")
                    STRINGA_Marker = Replace(STRINGA_Marker, ".", "[\.]")
                    STRINGA_Marker = Replace(STRINGA_Marker, "*", "%")
                    STRINGA_Marker = Replace(STRINGA_Marker, "%", ".*")

                    ' When searching from column 0, only column 0 is marked; from any other
                    ' column, the style goes on the whole grid, so matching text in any column
                    ' turns sky blue.
                    If C1TrueDBGrid1.Col = 0 Then
                        C1TrueDBGrid1.Splits(0).DisplayColumns(0).AddRegexCellStyle(CellStyleFlag.AllCells, style2, STRINGA_Marker)
                        C1TrueDBGrid1.Refresh()
                    Else
                        C1TrueDBGrid1.AddRegexCellStyle(CellStyleFlag.AllCells, style2, STRINGA_Marker)
                        C1TrueDBGrid1.Refresh()
                    End If
                Else
                    ' Resets the marker toggle and clears both column 0 and grid-wide markers
                    ' before the default style goes back on column 2.
                    RibbonToggleButton2.Pressed = False
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                    C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)

                    Dim style As New C1.Win.C1TrueDBGrid.Style()
                    Dim newFont As New Font(style.Font, FontStyle.Bold)
                    style.Font = newFont
                    style.BackColor = Color.LimeGreen
                    style.ForeColor = Color.Black
                    C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, style, "C.Evo")
                    C1TrueDBGrid1.Refresh()
                    RibbonToggleButton2.Text = "Marker"
                End If

                Me.Cursor = Cursors.Default

            End If

            ' F4 prompts like F3, but tests the pattern against every grid column, joined with OR
            ' inside brackets after the BRIDGE clause.
            If e.Alt = False And e.KeyCode = Keys.F4 Then

                DE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString()
                A = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                Dim currentcol As Integer = C1TrueDBGrid1.Col
                REV = InputBox("Enter text to search for all in the fields of table current ." + vbCrLf + vbCrLf +
                               "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." + vbCrLf + vbCrLf +
                               "Digit a single asterisk to reorder the entire table according to the current field." + vbCrLf + vbCrLf, "Pelrerio Info", DE)
                REV = Replace(REV, "*", "%")
                ' As with F3, Cancel or an empty answer leaves the grid unchanged.
                If REV = Nothing Then Exit Sub


                Dim BGA_SelectSQL As String
                BGA_SelectSQL = "SELECT * FROM TABELLA_CAVI "

                If RibbonToggleButton1.Pressed Then
                    BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' AND ("
                Else
                    BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' AND ("

                End If

                Dim BGA_REY As String = Nothing
                Dim j As Integer
                Dim k As Integer
                k = C1TrueDBGrid1.Columns.Count - 1
                ' Each column adds "TABELLA_CAVI.<field> LIKE '<pattern>'" followed by OR; the
                ' last one closes the bracket. Example with fields A, B and pattern X%:
                ' "(TABELLA_CAVI.A LIKE 'X%' OR TABELLA_CAVI.B LIKE 'X%') ".
                For j = 0 To k
                    If j = C1TrueDBGrid1.Columns.Count - 1 Then
                        BGA_REY = BGA_REY + "TABELLA_CAVI." & C1TrueDBGrid1.Columns.Item(j).DataField.ToString & " LIKE '" & Replace(REV, "'", "''") & "') "
                    Else
                        BGA_REY = BGA_REY + "TABELLA_CAVI." & C1TrueDBGrid1.Columns.Item(j).DataField.ToString & " LIKE '" & Replace(REV, "'", "''") & "' OR "
                    End If
                Next
                BGA_SelectSQL = BGA_SelectSQL & BGA_REY
                BGA_SelectSQL = BGA_SelectSQL + "ORDER BY " + FLY_QRY_STRING_Order
                Load_DataBASE(BGA_SelectSQL)

                Aggiorna_Riferimenti_Cavi()

                ' Marking after F4 works as after F3: the same regex conversion, and column 0
                ' alone or the whole grid depending on the current column.
                If REV <> "%" Then

                    RibbonToggleButton2.Text = "Marker"
                    RibbonToggleButton2.Pressed = False
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                    C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)

                    Dim style2 As New C1.Win.C1TrueDBGrid.Style()
                    Dim newFont2 As New Font(style2.Font, FontStyle.Bold)
                    style2.Font = newFont2
                    style2.BackColor = Color.SkyBlue
                    style2.ForeColor = Color.Black

                    Dim STRINGA_Marker As String = Nothing
                    STRINGA_Marker = REV
                    STRINGA_Marker = Replace(STRINGA_Marker, "+", "[+]")
                    STRINGA_Marker = Replace(STRINGA_Marker, "-", "[-]")
                    STRINGA_Marker = Replace(STRINGA_Marker, "(", "[(]")
                    STRINGA_Marker = Replace(STRINGA_Marker, ")", "[)]")
                    STRINGA_Marker = Replace(STRINGA_Marker, ".", "[\.]")
                    STRINGA_Marker = Replace(STRINGA_Marker, "*", "%")
                    STRINGA_Marker = Replace(STRINGA_Marker, "%", ".*")

                    If C1TrueDBGrid1.Col = 0 Then
                        C1TrueDBGrid1.Splits(0).DisplayColumns(0).AddRegexCellStyle(CellStyleFlag.AllCells, style2, STRINGA_Marker)
                        C1TrueDBGrid1.Refresh()
                    Else
                        C1TrueDBGrid1.AddRegexCellStyle(CellStyleFlag.AllCells, style2, STRINGA_Marker)
                        C1TrueDBGrid1.Refresh()
                    End If
                Else
                    RibbonToggleButton2.Pressed = False
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                    C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)

                    Dim style As New C1.Win.C1TrueDBGrid.Style()
                    Dim newFont As New Font(style.Font, FontStyle.Bold)
                    style.Font = newFont
                    style.BackColor = Color.LimeGreen
                    style.ForeColor = Color.Black
                    C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, style, "C.Evo")
                    C1TrueDBGrid1.Refresh()
                    RibbonToggleButton2.Text = "Marker"
                End If

                Me.Cursor = Cursors.Default
            End If

            '****** CLIPBOARD ******
            If e.Shift = True And e.KeyCode = Keys.F1 Then
                Clipboard.Clear()
                ' Convert.ToString turns a DBNull or Nothing cell into an empty string, and the
                ' check keeps empty values away from Clipboard.SetText, which refuses them.
                If Convert.ToString(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then
                    Clipboard.SetText(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString)
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
        End Try
    End Sub

    ''' <summary>
    ''' A key release and a mouse click both refresh the text boxes and the path list, so arrow-key
    ''' moves update them as well as clicks.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(sender As Object, e As KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            Aggiorna_Riferimenti_Cavi()
            RicercaPercorsiCavo(C1TrueDBGrid1.Columns("CAVO").Value.ToString)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    Private Sub C1TrueDBGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Riferimenti_Cavi()
            RicercaPercorsiCavo(C1TrueDBGrid1.Columns("CAVO").Value.ToString)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the clipboard text to the notes on a new line; nothing is saved until Button8.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        RichTextBox1.Text = RichTextBox1.Text + vbCrLf + Clipboard.GetText()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the view: clears every column filter, reruns the base BRIDGE query with the current
    ''' sort and no search pattern, and puts back the default lime style.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' DoEvents lets pending paint messages run first, so the wait cursor shows on a fully
            ' drawn form.
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim i As Integer = C1TrueDBGrid1.Columns.Count - 1
            Dim k As Integer

            While k <> i + 1
                C1TrueDBGrid1.Columns(k).FilterText = ""
                C1TrueDBGrid1.Columns(k).FilterApplyText = False
                k += 1

            End While

            Dim BGA_SelectSQL As String
            BGA_SelectSQL = "SELECT * FROM TABELLA_CAVI "

            If RibbonToggleButton1.Pressed Then
                BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
            Else
                BGA_SelectSQL = BGA_SelectSQL & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "

            End If

            BGA_SelectSQL = BGA_SelectSQL + "ORDER BY " + FLY_QRY_STRING_Order
            Load_DataBASE(BGA_SelectSQL)

            RibbonToggleButton2.Pressed = False

            ' Clears markers on columns 0 and 2 and on the grid as a whole, covering every place
            ' the search and marker code can add them.
            C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
            C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)
            C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)

            Dim style1 As New C1.Win.C1TrueDBGrid.Style()
            Dim newFont1 As New Font(style1.Font, FontStyle.Bold)
            style1.Font = newFont1
            style1.BackColor = Color.LimeGreen
            style1.ForeColor = Color.Black
            C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, style1, "C.Evo")
            C1TrueDBGrid1.Refresh()
            RibbonToggleButton2.Text = "Marker"

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
        End Try
    End Sub

    ''' <summary>
    ''' Pressed: marks in yellow every cell equal in text to the current cell value, on column 0
    ''' alone or on the whole grid, and shows the value on the button. Released: removes markers and
    ''' restores the default lime style.
    ''' </summary>
    Private Sub RibbonToggleButton2_Click(sender As Object, e As EventArgs) Handles RibbonToggleButton2.Click
        Try
            If RibbonToggleButton2.Pressed Then
                C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                C1TrueDBGrid1.Splits(0).DisplayColumns(2).ClearRegexCellStyle(CellStyleFlag.AllCells)
                Dim style1 As New C1.Win.C1TrueDBGrid.Style()
                Dim newFont1 As New Font(style1.Font, FontStyle.Bold)
                style1.Font = newFont1
                style1.BackColor = Color.Yellow
                style1.ForeColor = Color.Black
                Dim STRINGA_Marker As String = Nothing
                ' The value is used as a regular expression with + - ( ) and . made literal;
                ' unlike the search marker there is no wildcard step, so "*" and "%" are left as
                ' typed.
                STRINGA_Marker = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString()
                STRINGA_Marker = Replace(STRINGA_Marker, "+", "[+]")
                STRINGA_Marker = Replace(STRINGA_Marker, "-", "[-]")
                STRINGA_Marker = Replace(STRINGA_Marker, "(", "[(]")
                STRINGA_Marker = Replace(STRINGA_Marker, ")", "[)]")
                STRINGA_Marker = Replace(STRINGA_Marker, ".", "[\.]")
                If C1TrueDBGrid1.Col = 0 Then
                    C1TrueDBGrid1.Splits(0).DisplayColumns(0).AddRegexCellStyle(CellStyleFlag.AllCells, style1, STRINGA_Marker)
                    C1TrueDBGrid1.Refresh()
                Else
                    C1TrueDBGrid1.AddRegexCellStyle(CellStyleFlag.AllCells, style1, STRINGA_Marker)
                    C1TrueDBGrid1.Refresh()
                End If
                ' The button caption shows the marked value, for example "M.: W12" for a cell
                ' holding W12.
                RibbonToggleButton2.Text = "M.: " + C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString()
            Else
                C1TrueDBGrid1.Splits(0).DisplayColumns(0).ClearRegexCellStyle(CellStyleFlag.AllCells)
                C1TrueDBGrid1.ClearRegexCellStyle(CellStyleFlag.AllCells)

                Dim style As New C1.Win.C1TrueDBGrid.Style()
                Dim newFont As New Font(style.Font, FontStyle.Bold)
                style.Font = newFont
                style.BackColor = Color.LimeGreen
                style.ForeColor = Color.Black
                C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(CellStyleFlag.AllCells, style, "C.Evo")
                C1TrueDBGrid1.Refresh()
                RibbonToggleButton2.Text = "Marker"
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' The toggle's new Pressed state is read by Button1_Click, which re-queries with the other
    ''' BRIDGE clause and clears any search.
    ''' </summary>
    Private Sub RibbonToggleButton1_Click(sender As Object, e As EventArgs) Handles RibbonToggleButton1.Click
        Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Maps indexes 0 to 8 to factors 0.5, 0.6, 0.7, 0.8, 0.9, 1, 1.2, 1.5 and 2; index 5 is the
    ''' unscaled size that FormClosed requires before saving the layout.
    ''' </summary>
    Private Sub RibbonComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RibbonComboBox2.SelectedIndexChanged
        Try
            If RibbonComboBox2.SelectedIndex = 0 Then
                BGA_Fly_Zoom(0.5)
            ElseIf RibbonComboBox2.SelectedIndex = 1 Then
                BGA_Fly_Zoom(0.6)
            ElseIf RibbonComboBox2.SelectedIndex = 2 Then
                BGA_Fly_Zoom(0.7)
            ElseIf RibbonComboBox2.SelectedIndex = 3 Then
                BGA_Fly_Zoom(0.8)
            ElseIf RibbonComboBox2.SelectedIndex = 4 Then
                BGA_Fly_Zoom(0.9)
            ElseIf RibbonComboBox2.SelectedIndex = 5 Then
                BGA_Fly_Zoom(1)
            ElseIf RibbonComboBox2.SelectedIndex = 6 Then
                BGA_Fly_Zoom(1.2)
            ElseIf RibbonComboBox2.SelectedIndex = 7 Then
                BGA_Fly_Zoom(1.5)
            ElseIf RibbonComboBox2.SelectedIndex = 8 Then
                BGA_Fly_Zoom(2)
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(ERROR_MSG)
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Lists the PERCORSO values of every TABELLA_RIEMPIMENTI row whose CAVO equals the given
    ''' cable, in ID order, and selects the first. ListBox1's selection is what SearchCabletray and
    ''' Button6 read.
    ''' </summary>
    Private Sub RicercaPercorsiCavo(Cavo As String)
        Dim conn As OleDbConnection = Nothing
        Try
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' The cable name is quoted with single quotes doubled, so a name such as O'B becomes
            ' 'O''B' in the WHERE clause.
            Dim BGA_SelectSQL As String = "SELECT * " &
                                         "FROM TABELLA_RIEMPIMENTI " &
                                         "WHERE(((TABELLA_RIEMPIMENTI.CAVO) =  '" & Replace(Cavo, "'", "''") & "' )) " &
                                         "ORDER BY ID; "

            conn = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            conn.Open()
            ' These locals hide the form fields of the same names, so this lookup never replaces
            ' the dataset bound to the grid.
            Dim BGA_dataset As New DataSet
            Dim BGA_dataadapter As New OleDbDataAdapter(BGA_SelectSQL, conn)
            BGA_dataadapter.Fill(BGA_dataset, "TMP_TABLE")

            ListBox1.Items.Clear()

            ' The test reads as "row count is not zero"; with no rows the list stays empty and
            ' nothing is selected, so ListBox1.Text stays empty.
            If BGA_dataset.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                For i = 0 To BGA_dataset.Tables("TMP_TABLE").Rows.Count - 1
                    ListBox1.Items.Add(BGA_dataset.Tables("TMP_TABLE").Rows(i).Item("PERCORSO").ToString)
                Next
                ListBox1.SelectedIndex = 0
            End If
            conn.Close()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            If conn IsNot Nothing Then conn.Close()
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_MSG)

        End Try
    End Sub

    Private Sub C1TrueDBGrid1_Click(sender As Object, e As EventArgs) Handles C1TrueDBGrid1.Click

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub C1SplitterPanel1_Click(sender As Object, e As EventArgs) Handles C1SplitterPanel1.Click

    End Sub

    ''' <summary>
    ''' Button2, Enter in the grid and a double click all lead to SearchCable.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            SearchCable()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' For each open form named PRJ_Tabella_CAVIevo or PRJ_Tabella_RIEMPIMENTIevo, finds the
    ''' TextBox1 cable with that form's Ricerca_CAVO, moves its grid to the returned row and
    ''' refreshes it; -1 means not found and shows a message.
    ''' </summary>
    Private Sub SearchCable()
        Try
            For j = 0 To Application.OpenForms.Count - 1
                ' The empty first branch passes over the MDI parent; only the named form does
                ' work.
                If Application.OpenForms.Item(j).Name.ToString = "MDIParent1" Then
                ElseIf Application.OpenForms.Item(j).Name.ToString = "PRJ_Tabella_CAVIevo" Then
                    ' With no cable in TextBox1 the loop ends without searching; the second loop
                    ' below still runs and makes the same check.
                    If TextBox1.Text = "" Then
                        Exit For
                    End If
                    ' The lookup and the row change go through the form's default instance by
                    ' name, while the loop only checks that a form with that name is open.
                    Dim IND_CAVO As Integer = PRJ_Tabella_CAVIevo.Ricerca_CAVO(TextBox1.Text)
                    If IND_CAVO <> -1 Then
                        PRJ_Tabella_CAVIevo.C1TrueDBGrid1.Row = IND_CAVO
                        PRJ_Tabella_CAVIevo.Aggiorna_Visualizzazione_Globale()
                    Else
                        MsgBox("Cable (" + TextBox1.Text + ") not present in table of cable ...", MsgBoxStyle.Critical, "Pelrerio Info")
                    End If
                End If
            Next

            For j = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(j).Name.ToString = "MDIParent1" Then
                ElseIf Application.OpenForms.Item(j).Name.ToString = "PRJ_Tabella_RIEMPIMENTIevo" Then
                    If TextBox1.Text = "" Then
                        Exit For
                    End If
                    Dim IND_CAVO As Integer = PRJ_Tabella_RIEMPIMENTIevo.Ricerca_CAVO(TextBox1.Text)
                    If IND_CAVO <> -1 Then
                        PRJ_Tabella_RIEMPIMENTIevo.C1TrueDBGrid1.Row = IND_CAVO
                        PRJ_Tabella_RIEMPIMENTIevo.Aggiorna_Dati_Griglia()
                    Else
                        MsgBox("Cable (" + TextBox1.Text + ") not present in table of cable ...", MsgBoxStyle.Critical, "Pelrerio Info")
                    End If
                End If
            Next

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_MSG)

        End Try
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            SearchCabletray()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' For each open form named PRJ_Tabella_PERCORSIevo or PRJ_Tabella_RIEMPIMENTIevo_PERCORSI,
    ''' finds the path selected in ListBox1, moves that form's grid to it and refreshes its
    ''' dependent panels; an empty ListBox1 selection ends the loop.
    ''' </summary>
    Private Sub SearchCabletray()

        Try
            For j = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(j).Name.ToString = "MDIParent1" Then
                ElseIf Application.OpenForms.Item(j).Name.ToString = "PRJ_Tabella_PERCORSIevo" Then
                    If ListBox1.Text = "" Then
                        Exit For
                    End If
                    Dim IND_PERCORSO As Integer
                    IND_PERCORSO = PRJ_Tabella_PERCORSIevo.Ricerca_PERCORSO(ListBox1.Text)
                    If IND_PERCORSO <> -1 Then
                        PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Row = IND_PERCORSO
                        PRJ_Tabella_PERCORSIevo.Aggiorna_Dati_Griglia()

                        'ricerco il piccolo riempimento del percorso selezionato
                        Dim BGA_SelectSQL As String = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" &
                            Replace(PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO "
                        ' Loads into the path form the fill rows of the path now current in its
                        ' grid, ordered by cable.
                        PRJ_Tabella_PERCORSIevo.Load_DataBASE_CAVI(BGA_SelectSQL)

                        ' Sets the fill gauge and its label from RIEMPIMENTO_PERCORSO, clamped to
                        ' 0..100: 135 shows 100%, 42.5 shows 42.5%, a negative value or an empty
                        ' cell shows 0%.
                        If PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString <> "" Then
                            If PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then
                                PRJ_Tabella_PERCORSIevo.C1LinearGauge1.Value = 100
                                PRJ_Tabella_PERCORSIevo.Label5.Text = "Cabletray filling" + vbCrLf + "100%"

                            ElseIf PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value >= 0 And
                                PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value <= 100 Then
                                PRJ_Tabella_PERCORSIevo.C1LinearGauge1.Value = PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value
                                PRJ_Tabella_PERCORSIevo.Label5.Text = "Cabletray filling" + vbCrLf + PRJ_Tabella_PERCORSIevo.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString & "%"
                            Else
                                PRJ_Tabella_PERCORSIevo.C1LinearGauge1.Value = 0
                                PRJ_Tabella_PERCORSIevo.Label5.Text = "Cabletray filling" + vbCrLf + "0%"
                            End If

                        Else
                            PRJ_Tabella_PERCORSIevo.C1LinearGauge1.Value = 0
                            PRJ_Tabella_PERCORSIevo.Label5.Text = "Cabletray filling" + vbCrLf + "0%"

                        End If
                    Else
                        MsgBox("Cabletray (" + ListBox1.Text + ") not present in cabletray list ...", MsgBoxStyle.Critical, "Pelrerio Info")
                    End If
                End If
            Next

            For j = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(j).Name.ToString = "MDIParent1" Then
                ElseIf Application.OpenForms.Item(j).Name.ToString = "PRJ_Tabella_RIEMPIMENTIevo_PERCORSI" Then
                    If ListBox1.Text = "" Then
                        Exit For
                    End If
                    Dim IND_PERCORSO As Integer
                    IND_PERCORSO = PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Ricerca_PERCORSO(ListBox1.Text)
                    If IND_PERCORSO <> -1 Then
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Row = IND_PERCORSO
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Aggiorna_Riferimenti_Percorsi()
                        ' Passes the PERCORSO value of that form's current row, not ListBox1.Text,
                        ' to its RicercaCaviInViacavi.
                        PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.RicercaCaviInViacavi(PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1(PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.C1TrueDBGrid1.Row, "PERCORSO".ToString))
                    Else
                        MsgBox("Cabletray (" + ListBox1.Text + ") not present in cabletray list ...", MsgBoxStyle.Critical, "Pelrerio Info")
                    End If
                End If
            Next

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_MSG)

        End Try
    End Sub

    ''' <summary>
    ''' Copies every path in ListBox1, in list order, into RibbonComboBox2 of the open
    ''' PRJ_Tabella_RIEMPIMENTIevo form, replacing its items, and selects the first one.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            For j = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(j).Name.ToString = "MDIParent1" Then
                ElseIf Application.OpenForms.Item(j).Name.ToString = "PRJ_Tabella_RIEMPIMENTIevo" Then
                    ' ListBox1.Text is empty when no path is selected, which RicercaPercorsiCavo
                    ' leaves so when the cable has no rows; then nothing is exported.
                    If ListBox1.Text = "" Then
                        Exit For
                    End If
                    PRJ_Tabella_RIEMPIMENTIevo.RibbonComboBox2.Items.Clear()
                    For i = 0 To ListBox1.Items.Count - 1
                        PRJ_Tabella_RIEMPIMENTIevo.RibbonComboBox2.Items.Add(ListBox1.Items(i).ToString)
                    Next
                    ' Selecting index 0 right after the refill gives that combo box a current
                    ' path; the success message appears once for each matching form.
                    PRJ_Tabella_RIEMPIMENTIevo.RibbonComboBox2.SelectedIndex = 0
                    MsgBox("Export Cabletray successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
                End If
            Next j

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ERROR_MSG As String = ex.Message() + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            MsgBox(ERROR_MSG, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " + ERROR_MSG)
            Clipboard.Clear()
            Clipboard.SetText(ERROR_MSG)

        End Try
    End Sub
End Class
