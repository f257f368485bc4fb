' Shows the tray table (TABELLA_PERCORSI) in the first grid and, for the current tray row, its
' TABELLA_RIEMPIMENTI rows in the second grid. Both grids are read through OLE DB adapters with
' command builders. Load applies the saved grid layouts, reads every tray, then queries the cable
' grid by the current PERCORSO; navigation keys and mouse clicks repeat that query so the lower
' grid follows the selection. Edits, keyboard pastes and bulk fills change only the in-memory tray
' dataset and enable ToolStripButton1 until a save path writes them back. Each Load_DataBASE call
' replaces that dataset, so reloading and closing run Verifica_Modifiche_DataBASE first.
Option Explicit On
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports System.Windows.Forms.Application
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports C1.C1Excel


Public Class PRJ_Work_PROGRESS_PERCORSIevo


    ''' <summary>
    ''' Tray table state. Each Load_DataBASE call replaces all four (the last three once Fill
    ''' succeeds), and the save paths use the adapter and builder from the latest load.
    ''' </summary>
    Private TORMEDOR_connection As OleDbConnection
    Private TORMEDOR_dataadapter As OleDbDataAdapter
    Private TORMEDOR_dataset As DataSet
    Private TORMEDOR_builder As OleDbCommandBuilder
    '------------------------------------------------------------------------------
    Private TORMEDOR_connection_db2 As OleDbConnection
    ''' <summary>
    ''' Cable-grid counterparts of the tray fields, paired with the connection above.
    ''' Load_DataBASE_CAVI assigns them before Fill, so after a failed fill they hold a new, empty
    ''' dataset and its adapter. None of the save paths here touches this dataset; they all work on
    ''' TABELLA_PERCORSI.
    ''' </summary>
    Private TORMEDOR_dataadapter_db2 As OleDbDataAdapter
    Private TORMEDOR_dataset_db2 As DataSet
    Private TORMEDOR_builder_db2 As OleDbCommandBuilder
    '------------------------------------------------------------------------------
    Private PercorsoPreModifica As String = ""
    Private PercorsoPostModifica As String = ""
    '------------------------------------------------------------------------------
    Private Sub ExcelAutoSizeColumns(ByVal sheet As XLSheet)
        ' create a XLBook to make measurements
        Dim book As New C1XLBook()
        ' create a Graphics to make measurements
        Using gr As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            ' Sets each column of the sheet to the width of its widest displayed value. Every
            ' non-empty cell is turned into the text Excel would show, measured on a screen
            ' Graphics with the cell's font or the book's default font, and the largest pixel
            ' width is converted to twips. The separate C1XLBook exists only to supply that
            ' default font.
            Dim r, c As Integer
            ' enumerate all columns in sheet
            For c = 0 To sheet.Columns.Count - 1
                ' get best fitting column width
                Dim best As Integer = -1
                ' measure all strings in column, get the biggest
                For r = 0 To sheet.Rows.Count - 1
                    ' get value for this row
                    Dim value As Object = sheet(r, c).Value
                    ' Empty cells add nothing. If a whole column is empty, best stays -1 and the
                    ' width assignment below never runs, so that column keeps its current width.
                    If Not value Is Nothing Then
                        Dim str As String = value.ToString
                        ' apply format if value is formattable
                        Dim style As XLStyle = sheet(r, c).Style
                        ' A value is re-rendered only when its cell has a style with a non-empty
                        ' format and the value is IFormattable, such as numbers and dates. Other
                        ' values are measured as their plain ToString text.
                        If (Not style Is Nothing) AndAlso style.Format.Length > 0 Then
                            Dim ifa As IFormattable = TryCast(value, IFormattable)
                            If Not ifa Is Nothing Then
                                ' FormatXLToDotNet turns the Excel number format into a .NET
                                ' format string, so the measured text matches the formatted value
                                ' rather than the raw number, which can be much longer or shorter.
                                Dim fmt As String = XLStyle.FormatXLToDotNet(style.Format)
                                str = ifa.ToString(fmt, System.Globalization.CultureInfo.CurrentCulture)
                            End If
                        End If
                        ' measure this string
                        Dim f As Font = book.DefaultFont
                        ' A font set on the cell's style overrides the book default, so bold or
                        ' larger text gets the extra width it needs.
                        If (Not style Is Nothing) AndAlso Not style.Font Is Nothing Then
                            f = style.Font
                        End If
                        ' Two extra characters are measured as padding so the text does not touch
                        ' the cell border. Ceiling rounds the fractional width up to whole pixels;
                        ' for example, 73.2 pixels becomes 74.
                        Dim sz As System.Drawing.Size = System.Drawing.Size.Ceiling(gr.MeasureString(str & "XX", f))
                        If sz.Width > best Then
                            best = sz.Width
                        End If
                    End If
                    ' The assignment sits inside the row loop, so the column width is rewritten
                    ' after each measured row. Because best only grows, the final value is the
                    ' widest one found in that column.
                    If best > -1 Then
                        ' width values are stored in twips
                        sheet.Columns(c).Width = C1XLBook.PixelsToTwips(best)
                    End If
                Next r
            Next c
        End Using
    End Sub
    '------------------------------------------------------------------------------

    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        ' Replaces the tray dataset, adapter and builder once Fill succeeds, so unsaved edits in the
        ' previous dataset are lost. Callers that reload run Verifica_Modifiche_DataBASE first.
        ' The query is stored in settings before it runs, so a query that fails is remembered too.
        Try
            My.Settings.TORMEDOR_LastQRY = QRY_STRING
            '----------------------------------------------------------------------
            Dim SQL_QRY As String = QRY_STRING
            '----------------------------------------------------------------------
            Me.TORMEDOR_connection = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            ' The connection is opened explicitly and closed after binding. On failure, the catch
            ' block closes it if it was created.
            Me.TORMEDOR_connection.Open()
            '----------------------------------------------------------------------
            Dim new_dataset As New DataSet
            ' The builder generates the INSERT, UPDATE and DELETE commands for this adapter from
            ' the SELECT text, and the save paths run those commands later. Generating them needs
            ' a single-table query that returns a key column.
            Dim new_dataadapter As New OleDbDataAdapter(SQL_QRY, Me.TORMEDOR_connection)
            Dim new_builder As New OleDbCommandBuilder(new_dataadapter)
            ' This table name is the one that BindingSource1, the grid binding and every Update
            ' call refer to, so all of them must use the same name.
            new_dataadapter.Fill(new_dataset, "TABELLA_PERCORSI")
            ' The fields are swapped only after Fill returns. A query that fails therefore leaves
            ' the previous dataset, adapter and builder in use, and the grid stays bound to the
            ' old rows.
            Me.TORMEDOR_dataset = new_dataset
            Me.TORMEDOR_dataadapter = new_dataadapter
            Me.TORMEDOR_builder = new_builder
            ' Binding through BindingSource1 lets its EndEdit commit the grid's pending edit into
            ' the DataRow before the save paths check GetChanges.
            Me.BindingSource1.DataSource = Me.TORMEDOR_dataset
            Me.BindingSource1.DataMember = "TABELLA_PERCORSI"
            Me.C1TrueDBGrid1.DataSource = Me.BindingSource1
            Me.C1TrueDBGrid1.SetDataBinding(Me.BindingSource1, "TABELLA_PERCORSI", True)
            '----------------------------------------------------------------------
            Me.TORMEDOR_connection.Close()
            ' These three columns are locked after every load so existing rows cannot be edited
            ' there in the grid. The F1 paste handlers test the same field names on their own
            ' before writing a value.
            C1TrueDBGrid1.Splits(0).DisplayColumns("CODICE_PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DIMENSIONE_PERCORSO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("TIPO_PERCORSO").Locked = True
        Catch ex As Exception
            ' Error handling shared by most handlers here: close what was opened, restore the
            ' cursor, show the message with the form and method name, log it, and leave the same
            ' text on the clipboard for the user to paste.
            If Me.TORMEDOR_connection IsNot Nothing Then Me.TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame created inside the catch block reports the method that is running, so
            ' the message names this method without a hard-coded string.
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            ' The message box is modal, so the log entry and the clipboard copy happen only after
            ' the user dismisses it.
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub


    ''' <summary>
    ''' Rebinds the cable grid to the rows returned by QRY_STRING. Unlike Load_DataBASE, it does not
    ''' store the query in settings, and it replaces its fields before filling. Every caller here
    ''' passes a query filtered on the current tray's PERCORSO and ordered by CAVO.
    ''' </summary>
    Public Sub Load_DataBASE_CAVI(ByVal QRY_STRING As String)
        Try
            ' New-row entry is switched off on every load, so the cable grid can only be edited in
            ' place, never extended.
            C1TrueDBGrid2.AllowAddNew = False
            '----------------------------------------------------------------------
            Dim SQL_QRY As String = QRY_STRING
            '----------------------------------------------------------------------
            Me.TORMEDOR_connection_db2 = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            Me.TORMEDOR_connection_db2.Open()
            '----------------------------------------------------------------------
            Me.TORMEDOR_dataset_db2 = New DataSet
            Me.TORMEDOR_dataadapter_db2 = New OleDbDataAdapter(SQL_QRY, Me.TORMEDOR_connection_db2)
            Me.TORMEDOR_builder_db2 = New OleDbCommandBuilder(Me.TORMEDOR_dataadapter_db2)
            ' Fill names the table TABELLA_RIEMPIMENTI, matching the DataMember set on
            ' BindingSource2 and the grid binding below. If Fill throws, those binding lines are
            ' skipped and the grid keeps showing the previous tray's cables.
            Me.TORMEDOR_dataadapter_db2.Fill(TORMEDOR_dataset_db2, "TABELLA_RIEMPIMENTI")
            Me.BindingSource2.DataSource = Me.TORMEDOR_dataset_db2
            Me.BindingSource2.DataMember = "TABELLA_RIEMPIMENTI"
            Me.C1TrueDBGrid2.DataSource = Me.BindingSource2
            Me.C1TrueDBGrid2.SetDataBinding(Me.BindingSource2, "TABELLA_RIEMPIMENTI", True)
            '----------------------------------------------------------------------
            Me.TORMEDOR_connection_db2.Close()
            ' CAVO is locked after each load, so the cable identifier cannot be edited from the
            ' grid.
            C1TrueDBGrid2.Splits(0).DisplayColumns("CAVO").Locked = True
        Catch ex As Exception
            ' Close on an OleDbConnection that is already closed does nothing. This line therefore
            ' behaves the same whether the failure came before or after Open.
            If Me.TORMEDOR_connection_db2 IsNot Nothing Then Me.TORMEDOR_connection_db2.Close()
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to save when the tray dataset holds unsaved changes, and writes them through
    ''' the adapter if the user agrees. If the user answers No, the edits stay only in memory, and
    ''' the next Load_DataBASE discards them.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            '-----------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            ' DoEvents above lets pending grid messages run first. EndEdit then pushes the current
            ' row's pending edit into the DataRow; without it, a change still in the cell editor
            ' would not appear in GetChanges.
            Me.BindingSource1.EndEdit()
            '-------------------------------------------------------VERIFICA INTEGRITA' DATI------------------------------------------------------------------------------------
            If IsNothing(TORMEDOR_dataset.GetChanges) = False Then
                ' The prompt appears only when GetChanges finds an added, modified or deleted row,
                ' because GetChanges returns Nothing otherwise. If no load has ever succeeded,
                ' TORMEDOR_dataset is Nothing and the check throws into the catch block.
                If MessageBox.Show("The database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' AcceptChangesDuringUpdate marks each row unchanged as it is written. After a
                    ' full save, a second GetChanges returns Nothing and no prompt appears again.
                    Me.TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                    ' Update runs the builder's commands row by row. If one fails, the exception
                    ' skips the line that disables the button, so the save button stays enabled
                    ' and the failed rows remain pending.
                    Me.TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_PERCORSI")
                    Me.TORMEDOR_dataadapter.UpdateCommand = Me.TORMEDOR_builder.GetUpdateCommand()
                    ' Disabling ToolStripButton1 marks the dataset as saved. BeforeColUpdate
                    ' enables it again on the next edit.
                    ToolStripButton1.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' This catch has no connection to close. The adapter opens its connection for Update
            ' and closes it again by itself.
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Saves pending tray changes without asking. It follows the same DoEvents, EndEdit, GetChanges
    ''' and Update order as Verifica_Modifiche_DataBASE, but it disables the save button even when
    ''' there was nothing to write.
    ''' </summary>
    Public Sub Update_DataBASE()
        Try
            '-----------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            '-------------------------------------------------------VERIFICA INTEGRITA' DATI------------------------------------------------------------------------------------
            If IsNothing(TORMEDOR_dataset.GetChanges) = False Then
                ' An unchanged dataset skips the adapter entirely; the cursor and the button are
                ' reset either way.
                Me.TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                Me.TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_PERCORSI")
                Me.TORMEDOR_dataadapter.UpdateCommand = Me.TORMEDOR_builder.GetUpdateCommand()
            End If
            ToolStripButton1.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored here because a failure skips the line in the Try block that
            ' resets it.
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current tray row into the ribbon: the PERCORSO value goes to RibbonButton1 and
    ''' My.Settings.USER_CABLETRAY, and the row and column numbers go to the labels. The navigation
    ''' handlers call it just before requerying the cable grid, so the ribbon names the tray whose
    ''' cables are then loaded.
    ''' </summary>
    Public Sub Aggiorna_Dati_Griglia()
        Try
            ' RibbonButton1 also serves as a copy shortcut, because its click handler puts this
            ' text on the clipboard.
            RibbonButton1.Text = Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
            My.Settings.USER_CABLETRAY = Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
            ' Grid Row and Col are 0-based, so adding 1 gives the numbers the user sees; the first
            ' row shows as "Row 1".
            RibbonLabel1.Text = "Row " & (Me.C1TrueDBGrid1.Row + 1)
            RibbonLabel2.Text = "Col " & (Me.C1TrueDBGrid1.Col + 1)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Searches the first grid column for a row whose text starts with Stringa_C1GRID, comparing
    ''' both in upper case. For example, "ab" matches "ABX-01". The scan runs while itemcode differs
    ''' from NR_RECORD, so rows 0 to NR_RECORD-1 are tested; with no match, the value returned is
    ''' NR_RECORD. A cell shorter than the search text makes Substring throw, and the catch returns
    ''' 0. The function is declared without As, so the result is an Object.
    ''' </summary>
    Private Function Ricerca_STRINGA_C1GRID(ByVal Stringa_C1GRID As String)
        Try
            Dim NR_RECORD As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim itemcode As Integer = 0
            '-----------------------------------------------------------------
            Me.Cursor = Cursors.WaitCursor
            '-----------------------------------------------------------------
            Do Until itemcode = NR_RECORD
                ' Setting Row on each pass moves the grid's current row, so the grid is left on
                ' the row where the scan stopped.
                C1TrueDBGrid1.Row = itemcode
                If C1TrueDBGrid1(itemcode, 0).ToString.Substring(0, Stringa_C1GRID.Length).ToUpper = Stringa_C1GRID.ToUpper Then
                    Exit Do
                End If
                itemcode = itemcode + 1
            Loop
            If itemcode <> -1 Then
                Return itemcode
            End If
            Return -1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the index of the first grid row whose PERCORSO equals the argument, ignoring case;
    ''' for example, "tr-01" matches "TR-01". It returns -1 when nothing matches, the grid is empty,
    ''' or reading a cell fails. Unlike the prefix search above, it does not move the current row.
    ''' The index comes back as an Object because the function has no As clause.
    ''' </summary>
    Public Function Ricerca_PERCORSO(ByVal PERCORSO As String)
        Try
            Dim NR_RECORD As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim itemcode As Integer = 0
            ' An empty grid gives NR_RECORD = -1, which returns -1 straight away without reading
            ' any cell.
            If NR_RECORD <> -1 Then
                Do Until itemcode > NR_RECORD
                    If C1TrueDBGrid1.Item(itemcode, "PERCORSO").ToString.ToUpper = PERCORSO.ToUpper Then
                        Return itemcode
                    End If
                    itemcode = itemcode + 1
                Loop
                Return -1
            Else
                Return -1
            End If
        Catch ex As Exception
            ' Any failure while reading cells is reported as "not found", with no message shown.
            Me.Cursor = Cursors.Default
            Return -1
        End Try
    End Function

    ' length of the string returned is the same of the string passed
    Public Function String_Increment(ByVal DATA_partial_NAME As String) As String
        ' Increments the run of digits at the end of the string, keeping it zero-padded to its
        ' original width. For "AB009", the scan from the right stops at "B" (position 2), so
        ' Length_str = 5 - 2 = 3. The suffix 9 becomes 10, padded to "010", and the first two
        ' characters are kept, giving "AB010". PadLeft never shortens, so "AB999" gives "AB1000".
        ' Empty input, or a suffix too long for a Long, makes CLng throw, and the catch returns
        ' Nothing.
        Try
            Dim N_STR_DATA As Long
            ' Length_str is the width used for padding. When every character is a digit, the loop
            ' ends without returning and the code after it uses the full length: "0099" becomes
            ' 100, padded to "0100".
            Dim Length_str As Long
            Dim N_STR_final As Long

            ' check the string for the increment point
            For N_STR_DATA = Len(DATA_partial_NAME) To 1 Step -1
                ' stop at the first char that is not a number
                Dim STR_char As String = Mid$(DATA_partial_NAME, CInt(N_STR_DATA), 1)
                ' The test compares strings against "0" and "9", so any single character outside
                ' that range marks where the numeric suffix begins. Mid$ counts from 1, while the
                ' Substring below counts from 0; that is why Substring(0, N_STR_DATA) keeps the
                ' non-digit itself.
                If STR_char < "0" OrElse STR_char > "9" Then
                    ' compute the length of all strings that move
                    Length_str = Len(DATA_partial_NAME) - N_STR_DATA
                    ' A zero-length suffix means the string ends in a non-digit, for example
                    ' "ABC", and the string is returned unchanged.
                    If Length_str > 0 Then
                        ' get suffix
                        N_STR_final = CLng(Mid$(DATA_partial_NAME, CInt(N_STR_DATA + 1)))
                        ' increment suffix and pad according to original length
                        ' concatenate with prefix
                        Return DATA_partial_NAME.Substring(0, CInt(N_STR_DATA)) & (N_STR_final + 1).ToString.PadLeft(CInt(Length_str), "0"c)
                    Else
                        ' revert back to previous data
                        Return DATA_partial_NAME
                    End If
                End If
            Next N_STR_DATA
            ' convert to number and increment
            N_STR_final = CLng(DATA_partial_NAME)
            ' get the original length
            Length_str = Len(DATA_partial_NAME)
            ' if no string, convert all data to number
            Return (N_STR_final + 1).ToString.PadLeft(CInt(Length_str), "0"c)
        Catch ex As Exception
            ' A conversion failure returns Nothing, not the input, so the caller receives Nothing
            ' for text whose digits cannot be read as a Long.
            Return Nothing
        End Try
    End Function

    Public Function String_Increment_CHAR(ByVal DATA_partial_NAME As String) As String
        Try
            Select Case DATA_partial_NAME
                ' "0" To "9" is a string range, so it matches by string ordering rather than by
                ' numeric value.
                Case "0" To "9"
                    ' no increment for consecutive numeric values
                    Return Nothing
                Case "A"
                    Return "B"
                Case "B"
                    Return "C"
                Case "C"
                    Return "D"
                Case "D"
                    Return "E"
                Case "E"
                    Return "F"
                Case "F"
                    Return "G"
                Case "G"
                    Return "H"
                Case "H"
                    Return "I"
                Case "I"
                    Return "L"
                Case "L"
                    Return "M"
                Case "M"
                    Return "N"
                Case "N"
                    Return "O"
                Case "O"
                    Return "P"
                Case "P"
                    Return "Q"
                Case "Q"
                    Return "R"
                Case "R"
                    Return "S"
                Case "S"
                    Return "T"
                Case "T"
                    Return "U"
                Case "U"
                    Return "V"
                Case "V"
                    Return "Z"
                Case "Z"
                    ' Z wraps around to A, so repeated calls cycle through the sequence without
                    ' ever reaching an end.
                    Return "A"
                Case Else
                    Return Nothing
            End Select
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Closes the form. Saving, layout storage and logging happen in FormClosed, not here.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Save button: writes pending tray changes with the same EndEdit, GetChanges and Update
    ''' sequence as Update_DataBASE, then refreshes the ribbon. The button is enabled by
    ''' BeforeColUpdate and by the bulk menu items. It is disabled after a save and when the form
    ''' loads.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            '-----------------------------------------------------------------------------------------------------------------------------------------------------
            Me.Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()
            '-------------------------------------------------------VERIFICA INTEGRITA' DATI------------------------------------------------------------------------------------
            If IsNothing(TORMEDOR_dataset.GetChanges) = False Then
                Me.TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                Me.TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_PERCORSI")
                Me.TORMEDOR_dataadapter.UpdateCommand = Me.TORMEDOR_builder.GetUpdateCommand()
            End If
            ' The ribbon is refreshed after the save because the current row's PERCORSO may have
            ' been one of the edited values.
            Aggiorna_Dati_Griglia()
            ToolStripButton1.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the tray grid to a PDF in My.Settings.ProjectNAME_FOLDER, named from
    ''' My.Settings.ProjectNAME plus a fixed suffix.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            C1TrueDBGrid1.ExportToPDF(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit management).pdf")
            MsgBox("Export to PDF: " & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit management).pdf successfully completed ...", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Same kind of export to Excel, but the file name is built from ProjectNAME_ACCDB rather than
    ''' ProjectNAME. The PDF and the spreadsheet can therefore carry different base names.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            C1TrueDBGrid1.ExportToExcel(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & " (Project - Cabletray & Conduit management).xls")
            MsgBox("Export to EXCEL: " & My.Settings.ProjectNAME_ACCDB & " (Project - Cabletray & Conduit management).xls successfully completed ...", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the grid's parameterless export, so no file path comes from this form.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the filter drop-downs on every tray column. The Checked state is read before it is
    ''' flipped: while unchecked, the loop turns drop-down and multi-select on for every column and
    ''' the item then becomes checked. The next click turns them all off again.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            '---------------------------------------------------------------------------------------------------
            Dim intNrColonne As Integer = C1TrueDBGrid1.Columns.Count - 1
            Dim intCurColonna As Integer = 0
            ' Do Until intCurColonna = intNrColonne + 1 visits each index from 0 to Count - 1;
            ' with 5 columns, the loop stops when the index reaches 5.
            Do Until intCurColonna = intNrColonne + 1
                If Not ToolStripMenuItem1.Checked Then
                    C1TrueDBGrid1.Columns(intCurColonna).FilterDropdown = True
                    C1TrueDBGrid1.Columns(intCurColonna).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(intCurColonna).FilterDropdown = False
                    C1TrueDBGrid1.Columns(intCurColonna).FilterMultiSelect = False
                End If
                intCurColonna = intCurColonna + 1
            Loop
            ToolStripMenuItem1.Checked = Not ToolStripMenuItem1.Checked
            '---------------------------------------------------------------------------------------------------
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Drops every filter and search. Pending edits are offered for saving, each column's filter is
    ''' cleared, and the whole table is reloaded ordered by PERCORSO. The cable grid is not
    ''' requeried here, so it keeps the rows it last showed. Exceptions are discarded without a
    ''' message.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Try
            DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Verifica_Modifiche_DataBASE must run before Load_DataBASE, because Load_DataBASE
            ' replaces the dataset and anything unsaved in it.
            Verifica_Modifiche_DataBASE()
            Dim intNrColonne As Integer = C1TrueDBGrid1.Columns.Count - 1
            Dim intCurColonna As Integer = 0
            Do Until intCurColonna = intNrColonne + 1
                ' Both filter properties are reset on each column, so no column criteria stay in
                ' effect over the reloaded rows.
                C1TrueDBGrid1.Columns(intCurColonna).FilterText = ""
                C1TrueDBGrid1.Columns(intCurColonna).FilterApplyText = False
                intCurColonna = intCurColonna + 1
            Loop
            Dim SQL_qry As String = "SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO "
            Load_DataBASE(SQL_qry)
            Aggiorna_Dati_Griglia()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Keyboard shortcuts on the tray grid: F3 searches the current column, F4 searches all
    ''' columns, Shift+F1 copies the current cell, and F1 or Ctrl+F1 pastes the clipboard into it.
    ''' Each search first offers to save, because it rebuilds the dataset with a new WHERE clause.
    ''' It then refreshes the ribbon and requeries the cable grid.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyDown
        Try
            Dim TESTO_DA_CERCARE As String
            Dim TESTO_CORRENTE As String
            Dim nome_colonna As String
            Dim col_nr As Integer
            If e.Alt = False And e.KeyCode = Keys.F3 Then
                '----------------------------------------------------------------------------------------------------------------------
                Verifica_Modifiche_DataBASE()
                TESTO_CORRENTE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                ' The current cell's value becomes the InputBox default. The column's DataField,
                ' not its caption, is the name placed into the WHERE clause.
                nome_colonna = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                col_nr = C1TrueDBGrid1.Col
                '-------------------------------------------------------------------------------------------------------------
                TESTO_DA_CERCARE = InputBox("Enter text to search for in the current field." & vbCrLf _
                & vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf _
                & vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf _
                & vbCrLf, "Pelrerio Info", TESTO_CORRENTE, -1, -1)
                ' Each '*' the user types becomes '%', the wildcard that LIKE uses through OLE DB.
                ' "AB*" therefore becomes LIKE 'AB%' and finds every value starting with AB. Text
                ' with no wildcard characters must match the whole field value.
                TESTO_DA_CERCARE = Replace(TESTO_DA_CERCARE, "*", "%")
                '-------------------------------------------------------------------------------------------------------------
                If TESTO_DA_CERCARE = Nothing Then
                    ' Cancel and an empty answer both give "", which equals Nothing in a VB string
                    ' comparison, so either one leaves without reloading.
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                '-------------------------------------------------------------------------------------------------------------
                Dim SQL_qry As String = "SELECT * FROM TABELLA_PERCORSI WHERE "
                ' Single quotes in the search text are doubled so they stay inside the SQL
                ' literal; for example, it's becomes 'it''s'.
                SQL_qry = SQL_qry & nome_colonna & " Like '" & Replace(TESTO_DA_CERCARE, "'", "''") & "' "
                Load_DataBASE(SQL_qry)
                '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                Aggiorna_Dati_Griglia()
                ' The cable query uses the PERCORSO of whichever row is current after the rebind,
                ' so the lower grid matches the row the search left selected.
                SQL_qry = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO "
                Load_DataBASE_CAVI(SQL_qry)
                '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                Me.Cursor = Cursors.Default
            End If
            '----------------------------------------------------------------------------------------------------------------------
            If e.Alt = False And e.KeyCode = Keys.F4 Then
                '----------------------------------------------------------------------------------------------------------------------
                Verifica_Modifiche_DataBASE()
                ' The all-column search is refused when the network-version setting is on. By this
                ' point, the save prompt has already run.
                If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                    MsgBox("Filter active only in single user session ...", MsgBoxStyle.Information, "Pelrerio Info")
                    Exit Sub
                End If
                TESTO_CORRENTE = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString
                nome_colonna = C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField.ToString
                col_nr = C1TrueDBGrid1.Col
                '-------------------------------------------------------------------------------------------------------------
                TESTO_DA_CERCARE = InputBox("Enter text to search for all in the fields of table current ." & vbCrLf _
                & vbCrLf & "Note: the use of the character '*' is allowed for partial selections: it allows all the characters between one or two parts of a searched text string to be omitted." & vbCrLf _
                & vbCrLf & "Digit a single asterisk to reorder the entire table according to the current field." & vbCrLf _
                & vbCrLf, "Pelrerio Info", TESTO_CORRENTE, -1, -1)
                TESTO_DA_CERCARE = Replace(TESTO_DA_CERCARE, "*", "%")
                '-------------------------------------------------------------------------------------------------------------
                If TESTO_DA_CERCARE = Nothing Then
                    Exit Sub
                End If
                '-------------------------------------------------------------------------------------------------------------
                Dim SQL_qry As String = "SELECT * FROM TABELLA_PERCORSI WHERE "
                ' SQL_cond starts as Nothing, which concatenates as an empty string on the first
                ' pass.
                Dim SQL_cond As String = Nothing
                Dim intNrColonne As Integer = C1TrueDBGrid1.Columns.Count - 1
                Dim intCurColonna As Integer = 0
                Do Until intCurColonna = intNrColonne + 1
                    ' Every column except the last adds a trailing OR. With columns A, B and C and
                    ' the text X%, the condition reads TABELLA_PERCORSI.A LIKE 'X%' OR
                    ' TABELLA_PERCORSI.B LIKE 'X%' OR TABELLA_PERCORSI.C LIKE 'X%'. A row
                    ' qualifies if any one of its fields matches.
                    If intCurColonna = C1TrueDBGrid1.Columns.Count - 1 Then
                        SQL_cond = SQL_cond & "TABELLA_PERCORSI." & C1TrueDBGrid1.Columns(intCurColonna).DataField.ToString & " LIKE '" & Replace(TESTO_DA_CERCARE, "'", "''") & "' "
                    Else
                        SQL_cond = SQL_cond & "TABELLA_PERCORSI." & C1TrueDBGrid1.Columns(intCurColonna).DataField.ToString & " LIKE '" & Replace(TESTO_DA_CERCARE, "'", "''") & "' OR "
                    End If
                    intCurColonna = intCurColonna + 1
                Loop
                SQL_qry = SQL_qry & SQL_cond
                Load_DataBASE(SQL_qry)
                Aggiorna_Dati_Griglia()
                SQL_qry = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO "
                Load_DataBASE_CAVI(SQL_qry)
                '----------------------------------------------------------------------------------------------------------------------
            End If
            '----------------------------------------------------------------------------------------------------------------------
            If e.Shift = True And e.KeyCode = Keys.F1 Then
                ' Shift+F1 copies the current cell. The clipboard is cleared first, so an empty
                ' cell leaves it empty instead of holding older text.
                Clipboard.Clear()
                ' Convert.ToString turns DBNull into an empty string, so a null cell counts as
                ' empty instead of throwing.
                If Convert.ToString(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value) <> "" Then
                    Clipboard.SetText(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString)
                End If
            End If
            '----------------------------------------------------------------------------------------------------------------------
            If e.Shift = False And e.Control = False And e.KeyCode = Keys.F1 Then
                ' Plain F1 pastes the clipboard text into the current cell unless the field is
                ' PERCORSO or one of the three locked fields. The Shift test keeps Shift+F1 from
                ' also pasting.
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "PERCORSO" And C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "CODICE_PERCORSO" And C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "DIMENSIONE_PERCORSO" And C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "TIPO_PERCORSO" Then
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
                End If
            End If
            '----------------------------------------------------------------------------------------------------------------------
            If e.Shift = False And e.Control = True And e.KeyCode = Keys.F1 Then
                ' Ctrl+F1 also allows PERCORSO. EditActive is set first to put the cell into edit
                ' mode before the value is written.
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "CODICE_PERCORSO" And C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "DIMENSIONE_PERCORSO" And C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).DataField <> "TIPO_PERCORSO" Then
                    C1TrueDBGrid1.EditActive = True
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Clipboard.GetText
                End If
            End If
            '----------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' A column edit that is about to be committed in the tray grid enables the save button. The
    ''' button acts as the visible unsaved-changes flag that the save paths clear.
    ''' </summary>
    Private Sub C1TrueDBGrid1_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles C1TrueDBGrid1.BeforeColUpdate
        Try
            ToolStripButton1.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Handling KeyUp means the grid has already moved to the new row when PERCORSO is read. The
    ''' ribbon is refreshed and the cable grid requeried for that tray; any key not in the list does
    ''' nothing here.
    ''' </summary>
    Private Sub C1TrueDBGrid1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1TrueDBGrid1.KeyUp
        Try
            If (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End) Then
                '----------------------------------------------------------------------------------------------------------------------------------------
                Aggiorna_Dati_Griglia()
                ' The tray name is compared as a whole value, so % or _ in a name match only
                ' themselves.
                Dim SQL_qry As String = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO "
                '----------------------------------------------------------------------------------------------------------------------------------------
                Load_DataBASE_CAVI(SQL_qry)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' A click can land on another row, so it triggers the same refresh and cable requery as the
    ''' navigation keys. A click on the current row repeats the query for the same tray.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1TrueDBGrid1.MouseClick
        Try
            Aggiorna_Dati_Griglia()
            Dim SQL_qry As String = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO "
            '-----------------------------------------------------------------------------------------------------------------------------------------------
            Load_DataBASE_CAVI(SQL_qry)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the ribbon text to the clipboard. That text is the current tray's PERCORSO, or the
    ''' last Row:i/n progress text if a bulk operation has run since the last refresh. An empty text
    ''' only clears the clipboard.
    ''' </summary>
    Private Sub RibbonButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonButton1.Click
        Clipboard.Clear()
        If RibbonButton1.Text <> "" Then Clipboard.SetText(RibbonButton1.Text)
    End Sub



    ''' <summary>
    ''' Prepares the form in this order: grid layouts, full tray load, ribbon, cable query for the
    ''' current tray, then window placement, permissions and styles. The two layout XML files read
    ''' here are the ones FormClosed writes back.
    ''' </summary>
    Private Sub PRJ_Work_PROGRESS_PERCORSIevo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            '-------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor
            '-------------------------------------------------------------------------------------------------------
            StartUP_Label.Visible = False
            ' The hidden label holds the opening time as text. FormClosed parses it back to
            ' compute the minutes spent in this window.
            StartUP_Label.Text = Date.Now.ToString
            Me.C1TrueDBGrid1.DataSource = Me.BindingSource1
            Me.C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_WOR_PRO_PER.Grd-01.xml")
            '-------------------------------------------------------------------------------------------------------
            Me.C1TrueDBGrid2.DataSource = Me.BindingSource2
            Me.C1TrueDBGrid2.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_WOR_PRO_PER.Grd-02.xml")
            '-------------------------------------------------------------------------------------------------------
            Dim SQL_qry As String = "SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO "
            Load_DataBASE(SQL_qry)
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Aggiorna_Dati_Griglia()
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            SQL_qry = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString, "'", "''") & "' ORDER BY CAVO "
            '-------------------------------------------------------------------------------------------------------
            Load_DataBASE_CAVI(SQL_qry)
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            ToolStripButton1.Enabled = False
            ' The save button starts disabled because nothing has been edited yet.
            Me.Cursor = Cursors.Default
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim L As Integer = Me.Size.Width
            Dim H As Integer = Me.Size.Height
            ' Width and height are read before undocking and set again afterwards, so releasing
            ' Dock keeps the window's size. The form is then moved to the top-left corner.
            Me.Dock = DockStyle.None
            Me.Size = New Size(L, H)
            Me.Location = New Point(0, 0)
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            ToolStripDropDownButton2.Enabled = False
            ' The drop-down stays disabled unless My.Settings.User_NAME equals one of the two user
            ' names tested here.
            If My.Settings.User_NAME = "IXMEBEX" Then
                ToolStripDropDownButton2.Enabled = True
            End If
            If My.Settings.User_NAME = "TORMEDOR" Then
                ToolStripDropDownButton2.Enabled = True
            End If
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim DimensioneXpixel = SystemInformation.PrimaryMonitorSize.Width
            Dim w_cm As Integer
            w_cm = DimensioneXpixel * 15 / 567 / 2.54
            DimW.Visible = False
            DimH.Visible = False
            '-----------------------------------------------------------------------------------------------
            Me.C1TrueDBGrid1.VisualStyle = CInt(My.Settings.TORMEDOR_VisualStyle)
            Me.C1TrueDBGrid2.VisualStyle = CInt(My.Settings.TORMEDOR_VisualStyle)
            RibbonProgressBar1.Visible = False
            '-------------------------------------------------------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("OPEN " & Me.Text)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' FileClose with no arguments closes any files opened through VB FileOpen before the
            ' error is reported.
            FileClose()
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try

    End Sub

    ''' <summary>
    ''' On close, this handler offers to save pending tray edits and closes the first open form
    ''' named PRJ_Tabella_PERCORSIevo_ANAG. It then stores both grid layouts beside the executable
    ''' and logs the close, plus a statistics line with the time spent.
    ''' </summary>
    Private Sub PRJ_Work_PROGRESS_PERCORSIevo_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Verifica_Modifiche_DataBASE()

            '------------------------------------------------------------------
            For itemcode As Integer = 0 To System.Windows.Forms.Application.OpenForms.Count - 1 Step 1
                If System.Windows.Forms.Application.OpenForms.Item(itemcode).Name.ToString = "PRJ_Tabella_PERCORSIevo_ANAG" Then
                    System.Windows.Forms.Application.OpenForms.Item(itemcode).Close()
                    Exit For
                End If
            Next
            ' These files are the ones Load reads with LoadLayout, so the next opening restores
            ' the grid layout saved here.
            Me.C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_WOR_PRO_PER.Grd-01.xml")
            Me.C1TrueDBGrid2.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_WOR_PRO_PER.Grd-02.xml")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("CLOSE " & Me.Text)
            ' Working minutes are the DateDiff between the time stored in StartUP_Label and now;
            ' opening at 10:00:00 and closing at 10:47:00 gives 47. Date.Parse reads text that
            ' Date.Now.ToString wrote in Load, under the same culture.
            TORMEDOR_Event_MANAGEMENT.RegistrazioneSTATISTICA(" (" & StartUP_Label.Text & ")-(" & Date.Now.ToString & ")  | Working AREA: " & Me.Text & " | Working TIME minutes: " & DateDiff(DateInterval.Minute, Date.Parse(StartUP_Label.Text), Date.Now).ToString)
            Me.Visible = False
            '------------------------------------------------------------------
        Catch ex As Exception
            FileClose()
            Me.Cursor = Cursors.Default
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
            Clipboard.Clear()
            Clipboard.SetText(ErrorString)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TrueDBGrid1.Click

    End Sub

    ''' <summary>
    ''' Replaces one piece of text with another in the current column of every tray row, after two
    ''' prompts and a confirmation that defaults to No. For example, old "-" and new "_" turn
    ''' "A-B-C" into "A_B_C". The changes stay in the dataset until saved.
    ''' </summary>
    Private Sub ReplaceSpecificCHARcurrcolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceSpecificCHARcurrcolToolStripMenuItem.Click
        Try
            ' Columns are refused by index 0 to 8, not by field name, so which fields are
            ' protected depends on the column order of the loaded layout.
            If C1TrueDBGrid1.Col = 0 Or C1TrueDBGrid1.Col = 1 Or C1TrueDBGrid1.Col = 2 Or C1TrueDBGrid1.Col = 3 Or C1TrueDBGrid1.Col = 4 Or C1TrueDBGrid1.Col = 5 Or C1TrueDBGrid1.Col = 6 Or C1TrueDBGrid1.Col = 7 Or C1TrueDBGrid1.Col = 8 Then
                MsgBox("Column not editable ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If
            Dim OldCHAR As String = InputBox("Specific CHAR to replace:", "Pelrerio Info", "", -1, -1)
            ' An empty or cancelled prompt ends the operation, for the new text as well. Text can
            ' be swapped this way, but not deleted.
            If OldCHAR = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If
            Dim NewCHAR As String = InputBox("New CHAR for replace:", "Pelrerio Info", "", -1, -1)
            If NewCHAR = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If
            If MessageBox.Show("Do you want Replace specific data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' With AllowAddNew on, the bound is taken one lower than without it. A Count of 11
            ' gives Row_NR = 9 instead of 10, leaving the grid's last row out of the loop.
            Dim Row_NR As Integer = -1
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If
            For itemcode As Integer = 0 To Row_NR Step 1
                ' Setting Row makes each row current in turn, so Columns(...).Value reads and
                ' writes that row's cell.
                C1TrueDBGrid1.Row = itemcode
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                If C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value.ToString <> "" Then
                    ' Empty cells are skipped. Every other cell is written back, even when the old
                    ' text did not occur in it.
                    C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value = Replace(C1TrueDBGrid1.Columns(C1TrueDBGrid1.Col).Value, OldCHAR, NewCHAR)
                End If
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Next
            ' Every touched row is now pending in the dataset, so the save button is enabled.
            ToolStripButton1.Enabled = True
            MsgBox("Replace function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            Clipboard.SetText(ErrorString)
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same macro-area text into WP_MACRO_AREA on every tray row, with the prompt
    ''' prefilled from My.Settings.Project_Info_MACROAREA. The rows change only in memory, and the
    ''' save button is enabled so they can be committed.
    ''' </summary>
    Private Sub InsertMacroAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertMacroAreaToolStripMenuItem.Click
        Try
            '-----------------------------------------------------------------

            Dim MacroAreaString As String = InputBox("Macro Area:", "Pelrerio Info", My.Settings.Project_Info_MACROAREA, -1, -1)
            If MacroAreaString = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If

            If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' Row_NR is computed as in the replace item: one lower when AllowAddNew is on.
            Dim Row_NR As Integer = -1
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If
            Dim itemcode As Integer = 0
            ' The progress bar runs from 0 to Row_NR while RibbonButton1 shows Row:i/n. DoEvents
            ' on each row lets both repaint during the loop.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_NR
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Refresh()
            ' Row_NR is inclusive, so Do Until itemcode > Row_NR visits rows 0 through Row_NR.
            Do Until itemcode > Row_NR
                C1TrueDBGrid1.Row = itemcode
                C1TrueDBGrid1.Columns("WP_MACRO_AREA").Value = MacroAreaString
                RibbonProgressBar1.Value = itemcode
                RibbonButton1.Text = "Row:" & itemcode & "/" & Row_NR
                DoEvents()
                itemcode = itemcode + 1
            Loop
            ToolStripButton1.Enabled = True
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")
            RibbonProgressBar1.Visible = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The progress bar is hidden here too, because a failure partway through the loop
            ' skips the line that hides it.
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            Clipboard.SetText(ErrorString)
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
        End Try
    End Sub

    ''' <summary>
    ''' Same bulk fill as the macro-area item, this time for WP_AREA_IMPIANTO, with the prompt
    ''' prefilled with PU_ for the user to complete.
    ''' </summary>
    Private Sub InsertPlantUnitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertPlantUnitToolStripMenuItem.Click
        Try
            '-----------------------------------------------------------------
            Dim PlantUnit As String = InputBox("Plant Unit:", "Pelrerio Info", "PU_", -1, -1)
            If PlantUnit = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If
            If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_NR As Integer = -1
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If
            Dim itemcode As Integer = 0
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_NR
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Refresh()
            Do Until itemcode > Row_NR
                C1TrueDBGrid1.Row = itemcode
                C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO").Value = PlantUnit
                RibbonProgressBar1.Value = itemcode
                RibbonButton1.Text = "Row:" & itemcode & "/" & Row_NR
                DoEvents()
                itemcode = itemcode + 1
            Loop
            ToolStripButton1.Enabled = True
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")
            RibbonProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            Clipboard.SetText(ErrorString)
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
        End Try
    End Sub

    ''' <summary>
    ''' Same bulk fill again, for WP_AREA_IMPIANTO_DESCRIZIONE, prefilled with PU_Name_. The prompt
    ''' caption reads Plant Unit, as in the previous item.
    ''' </summary>
    Private Sub InsertPUNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertPUNameToolStripMenuItem.Click
        Try
            '-----------------------------------------------------------------
            Dim PlantUnit As String = InputBox("Plant Unit:", "Pelrerio Info", "PU_Name_", -1, -1)
            If PlantUnit = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            End If
            If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_NR As Integer = -1
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If
            Dim itemcode As Integer = 0
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_NR
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Refresh()
            Do Until itemcode > Row_NR
                C1TrueDBGrid1.Row = itemcode
                C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO_DESCRIZIONE").Value = PlantUnit
                RibbonProgressBar1.Value = itemcode
                RibbonButton1.Text = "Row:" & itemcode & "/" & Row_NR
                DoEvents()
                itemcode = itemcode + 1
            Loop
            ToolStripButton1.Enabled = True
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")
            RibbonProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            Clipboard.SetText(ErrorString)
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
        End Try
    End Sub

    ''' <summary>
    ''' Derives WP_NOME_GRUPPO_PERCORSO from PERCORSO on every row, with no prompt beyond the
    ''' confirmation. The group name is the first nine characters of the tray name.
    ''' </summary>
    Private Sub InsertCabletrayNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertCabletrayNToolStripMenuItem.Click
        Try
            '-----------------------------------------------------------------
            If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_NR As Integer = -1
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If
            Dim itemcode As Integer = 0
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_NR
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Refresh()
            Do Until itemcode > Row_NR
                C1TrueDBGrid1.Row = itemcode
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                If C1TrueDBGrid1.Columns("PERCORSO").Value.ToString <> "" Then
                    ' Only names longer than nine characters are copied: "ABCDEFGHIJK" gives
                    ' "ABCDEFGHI". An empty name, or one of nine characters or fewer, leaves the
                    ' group column as it was.
                    If C1TrueDBGrid1.Columns("PERCORSO").Value.ToString.Length > 9 Then
                        C1TrueDBGrid1.Columns("WP_NOME_GRUPPO_PERCORSO").Value = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString.Substring(0, 9)
                    End If
                End If
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                RibbonProgressBar1.Value = itemcode
                RibbonButton1.Text = "Row:" & itemcode & "/" & Row_NR
                DoEvents()
                itemcode = itemcode + 1
            Loop
            ToolStripButton1.Enabled = True
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")
            RibbonProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            Clipboard.SetText(ErrorString)
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
        End Try
    End Sub


    ''' <summary>
    ''' Builds a workbook cell by cell from the tray grid and saves it as .xls in the project
    ''' folder. Row 0 holds sixteen headings in two colour groups. Each grid row i is read through
    ''' the grid's current row and written to sheet row i + 1. ExcelAutoSizeColumns fits the widths
    ''' once all rows are written, and the book is saved last.
    ''' </summary>
    Private Sub SOLVANEXExcelCabletrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SOLVANEXExcelCabletrayToolStripMenuItem.Click
        Try
            Dim Xl_book As New C1XLBook

            ' A new C1XLBook starts with one sheet, which is renamed here and filled below.
            Dim sheet As XLSheet = Xl_book.Sheets(0)
            sheet.Name = "DB - TABLE OF CABLES"
            '----------------------------------------------------------------------------
            'STYLES DEFINITIONS
            '----------------------------------------------------------------------------
            '----------------------------------------------------------------------------
            Dim XLstyleTITOLO01 As New XLStyle(Xl_book)
            ' Each XLStyle belongs to this book, and one style object is shared by every cell it
            ' is assigned to.
            With XLstyleTITOLO01
                .Font = New Font("Tahoma", 9, Drawing.FontStyle.Bold)
                .ForeColor = Color.DarkBlue
                .BackColor = Color.LightBlue
                .AlignHorz = XLAlignHorzEnum.Center
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstylePlatYES As New XLStyle(Xl_book)
            With XLstylePlatYES
                .Font = New Font("Tahoma", 9, Drawing.FontStyle.Bold)
                .ForeColor = Color.DarkBlue
                .BackColor = Color.LightGreen
                .AlignHorz = XLAlignHorzEnum.Center
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleMisure01 As New XLStyle(Xl_book)
            With XLstyleMisure01
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Bold)
                .ForeColor = Color.DarkGray
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleMisure02 As New XLStyle(Xl_book)
            With XLstyleMisure02
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Regular)
                .ForeColor = Color.DarkGray
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleNoStruttura01 As New XLStyle(Xl_book)
            With XLstyleNoStruttura01
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Bold)
                .ForeColor = Color.Red
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleNoStruttura02 As New XLStyle(Xl_book)
            With XLstyleNoStruttura02
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Regular)
                .ForeColor = Color.Red
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleArticolaz01 As New XLStyle(Xl_book)
            With XLstyleArticolaz01
                .Font = New Font("Tahoma", 9, Drawing.FontStyle.Bold)
                .ForeColor = Color.Navy
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleCodiceArticolaz01 As New XLStyle(Xl_book)
            With XLstyleCodiceArticolaz01
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Bold)
                .ForeColor = Color.Navy
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleNoStruttura03 As New XLStyle(Xl_book)
            With XLstyleNoStruttura03
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Regular)
                .ForeColor = Color.Navy
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleRiepilogo01 As New XLStyle(Xl_book)
            With XLstyleRiepilogo01
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Bold)
                .ForeColor = Color.DimGray
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            Dim XLstyleRiepilogo02 As New XLStyle(Xl_book)
            With XLstyleRiepilogo02
                .Font = New Font("Tahoma", 8, Drawing.FontStyle.Regular)
                .ForeColor = Color.DimGray
                .AlignHorz = XLAlignHorzEnum.General
                .AlignVert = XLAlignVertEnum.Center
            End With
            '----------------------------------------------------------------------------
            '----------------------------------------------------------------------------
            'TABLE HEADER
            '----------------------------------------------------------------------------
            sheet(0, 0).Value = "R."
            ' Headings for columns 0 to 9 use the blue title style; columns 10 to 15 use the green
            ' style.
            sheet(0, 0).Style = XLstyleTITOLO01
            sheet(0, 1).Value = "N."
            sheet(0, 1).Style = XLstyleTITOLO01
            sheet(0, 2).Value = "Name"
            sheet(0, 2).Style = XLstyleTITOLO01
            sheet(0, 3).Value = "Code"
            sheet(0, 3).Style = XLstyleTITOLO01
            sheet(0, 4).Value = "Length (m.)"
            sheet(0, 4).Style = XLstyleTITOLO01
            sheet(0, 5).Value = "En.Level"
            sheet(0, 5).Style = XLstyleTITOLO01
            sheet(0, 6).Value = "Type"
            sheet(0, 6).Style = XLstyleTITOLO01
            sheet(0, 7).Value = "Width"
            sheet(0, 7).Style = XLstyleTITOLO01
            sheet(0, 8).Value = "OD."
            sheet(0, 8).Style = XLstyleTITOLO01
            sheet(0, 9).Value = "Filling (%)"
            sheet(0, 9).Style = XLstyleTITOLO01

            sheet(0, 10).Value = "P.U."
            sheet(0, 10).Style = XLstylePlatYES
            sheet(0, 11).Value = "P.U. Description"
            sheet(0, 11).Style = XLstylePlatYES
            sheet(0, 12).Value = "Name"
            sheet(0, 12).Style = XLstylePlatYES
            sheet(0, 13).Value = "Macro Area"
            sheet(0, 13).Style = XLstylePlatYES
            sheet(0, 14).Value = "Actual %"
            sheet(0, 14).Style = XLstylePlatYES
            sheet(0, 15).Value = "Actual Lenght"
            sheet(0, 15).Style = XLstylePlatYES

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            sheet.Rows(0).Height = 400
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            DoEvents()
            Me.Cursor = Cursors.WaitCursor
            ' Row_NR is computed as in the bulk-fill items: one lower when AllowAddNew is on.
            Dim Row_NR As Integer = -1
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_NR = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If
            Dim itemcode As Integer = 0
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_NR
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Refresh()
            Do Until itemcode > Row_NR
                C1TrueDBGrid1.Row = itemcode
                ' Sheet rows are offset by one because row 0 holds the headings.
                sheet(itemcode + 1, 0).Value = Me.C1TrueDBGrid1.Columns("REVISIONE_PERCORSO").Value.ToString
                sheet(itemcode + 1, 0).Style = XLstyleRiepilogo02
                '-------------------------------------------------------------------------------------------------------------------------------
                sheet(itemcode + 1, 1).Value = Me.C1TrueDBGrid1.Columns("WP_NOME_GRUPPO_PERCORSO").Value.ToString
                sheet(itemcode + 1, 1).Style = XLstyleArticolaz01
                sheet(itemcode + 1, 2).Value = Me.C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
                sheet(itemcode + 1, 2).Style = XLstyleArticolaz01
                '-------------------------------------------------------------------------------------------------------------------------------
                sheet(itemcode + 1, 3).Value = Me.C1TrueDBGrid1.Columns("CODICE_PERCORSO").Value.ToString
                sheet(itemcode + 1, 3).Style = XLstyleRiepilogo02
                sheet(itemcode + 1, 4).Value = Me.C1TrueDBGrid1.Columns("LUNGHEZZA_PERCORSO").Value.ToString
                sheet(itemcode + 1, 4).Style = XLstyleMisure02
                sheet(itemcode + 1, 5).Value = Me.C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString
                sheet(itemcode + 1, 5).Style = XLstyleMisure02
                ' TIPO_PERCORSO decides where DIMENSIONE_PERCORSO goes: "P" fills Width (column
                ' 7), "T" fills OD. (column 8), and the other column is left blank. Any other type
                ' leaves both blank; for example, type T with dimension 50 gives "" in column 7
                ' and "50" in column 8.
                sheet(itemcode + 1, 6).Value = Me.C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString
                sheet(itemcode + 1, 6).Style = XLstyleMisure02
                '------------------------------------------------------------------------------------------
                If Me.C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString = "P" Then
                    sheet(itemcode + 1, 7).Value = Me.C1TrueDBGrid1.Columns("DIMENSIONE_PERCORSO").Value.ToString
                    sheet(itemcode + 1, 7).Style = XLstyleMisure02
                Else
                    sheet(itemcode + 1, 7).Value = ""
                    sheet(itemcode + 1, 7).Style = XLstyleMisure02
                End If
                If Me.C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString = "T" Then
                    sheet(itemcode + 1, 8).Value = Me.C1TrueDBGrid1.Columns("DIMENSIONE_PERCORSO").Value.ToString
                    sheet(itemcode + 1, 8).Style = XLstyleMisure02
                Else
                    sheet(itemcode + 1, 8).Value = ""
                    sheet(itemcode + 1, 8).Style = XLstyleMisure02
                End If
                ' The fill value is written as text with two decimals in the current culture, so
                ' Excel receives a string, not a number. For example, 37.5 becomes "37.50", or
                ' "37,50" where the comma is the decimal separator.
                sheet(itemcode + 1, 9).Value = String.Format("{0:0.00}", Me.C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value)
                sheet(itemcode + 1, 9).Style = XLstyleNoStruttura01
                '------------------------------------------------------------------------------------------------------------------------------------------

                sheet(itemcode + 1, 10).Value = Me.C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO").Value.ToString
                sheet(itemcode + 1, 10).Style = XLstyleNoStruttura03
                sheet(itemcode + 1, 11).Value = Me.C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO_DESCRIZIONE").Value.ToString
                sheet(itemcode + 1, 11).Style = XLstyleNoStruttura03
                ' WP_NOME_GRUPPO_PERCORSO is written twice: in column 1 with the navy style, and
                ' here in column 12 with the plant-data style.
                sheet(itemcode + 1, 12).Value = Me.C1TrueDBGrid1.Columns("WP_NOME_GRUPPO_PERCORSO").Value.ToString
                sheet(itemcode + 1, 12).Style = XLstyleNoStruttura03
                sheet(itemcode + 1, 13).Value = Me.C1TrueDBGrid1.Columns("WP_MACRO_AREA").Value.ToString
                sheet(itemcode + 1, 13).Style = XLstyleNoStruttura03
                '------------------------------------------------------------------------------------------------------------------------------------------

                sheet.Rows(itemcode + 1).Height = 300
                '-------------------------------------------------------------------------------------------------------------------------------
                RibbonProgressBar1.Value = itemcode
                RibbonButton1.Text = "Row:" & itemcode & "/" & Row_NR
                DoEvents()
                itemcode = itemcode + 1
            Loop
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            ExcelAutoSizeColumns(sheet)
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Xl_book.Save(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (SOLVANEX WP_db - Cabletray).xls")
            MsgBox("SOLVANEX Workprogress Excel - DB created correctly ... ", MsgBoxStyle.Information, "Pelrerio Info ...")
            RibbonProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' On failure the cursor and the progress bar are reset. A failure before Save leaves
            ' no workbook written.
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim MEt As System.Reflection.MethodBase = New StackFrame().GetMethod()
            Dim ErrorString As String
            ErrorString = ex.Message & vbCrLf & "(" & Me.Name.ToString & " - " & MEt.Name & ")"
            Clipboard.SetText(ErrorString)
            MsgBox(ErrorString, MsgBoxStyle.Critical, "DalroZo error information ...")
            '-----------------------------------------------------------------
            ' REGISTRAZIONE LOG
            '-----------------------------------------------------------------
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & ErrorString)
            '-----------------------------------------------------------------
        End Try
    End Sub

End Class
