' Menu handlers of the work-progress form that change cable data in three ways: importing a
' pipe-separated text dump into TABELLA_CAVI, opening the cable report, and writing one constant
' value into a column of every grid row. The import reads the chosen file line by line and looks
' up each line's cable by name through OleDb. When exactly one row matches, it writes the laid
' length and the approval, rejection, note, user and date fields back, then calls Update_DataBASE
' and reloads the grid through Load_DataBASE. The five insert handlers work only on C1TrueDBGrid1,
' moving its current row and setting a column through the grid, and enable ToolStripButton1 when
' they finish. Each Catch block reports a failure the same way: a message box, an entry through
' TORMEDOR_Event_MANAGEMENT and a copy on the clipboard.
Imports C1.C1Excel
Imports System.IO
Imports C1.Win.C1TrueDBGrid

Imports System.Security.Cryptography
Imports System.Management
Imports System.Data.OleDb
Imports System.Collections.Generic

Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports C1.C1Report
Imports System.Windows.Forms
Imports C1.Win.C1Input
Imports System.Drawing

Imports System.Math


Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form



#Region "IMPORT DATA LIST"

    '------------------------------------------------------------------------------------------------------------------------
    '
    ' IMPORT DATA 
    '
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub MYSQLTextFormatOutputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MYSQLTextFormatOutputToolStripMenuItem.Click
        ' Any exception from parsing, indexing or the database ends the whole import here. Lines
        ' already processed stay written, because each matching row is sent to the database on its
        ' own before the next line is read.
        Try

            ' Button2 (No) is the default, so pressing Enter on this prompt cancels the import.
            If MessageBox.Show("Import data requires a few minutes do you want continue ... ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            MsgBox("ATTENTION" + vbCrLf +
                   "Output format 'TXT' with DUMP Option 'Only DATA' ... ", MsgBoxStyle.Exclamation, "Pelrerio Info")

            ' The default of 4 header lines is only a suggestion. InputBox returns an empty string
            ' on Cancel, which fails IsNumeric below and ends the handler.
            Dim NumOfHeadersRow As String = InputBox("Insert the number Of header row of the '.TXT' file ...", "Pelrerio Info", "4")
            ' IsNumeric also accepts decimals such as "2.5". CInt later rounds them, so "2.5"
            ' skips 2 lines. Zero or a negative number skips none.
            If IsNumeric(NumOfHeadersRow) <> True Then
                MsgBox("Number of header row is not valid ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If

            ' The wait cursor is set before the file dialog and set again after it, and the Catch
            ' and normal exit both restore the default cursor.
            Me.Cursor = Cursors.WaitCursor

            RibbonProgressBar1.Visible = True


            Dim CAVO As String = C1TrueDBGrid1.Columns("CAVO").Value.ToString

            Dim RowCol As Double = C1TrueDBGrid1.Col


#Region "IMPORT DATA VARIABLES"



            ' The selector is a literal, so the Case "TXT" branch always runs.
            Select Case "TXT"

                Case "TXT"

                    Dim WP_NOME_DOC_TABELLA_CAVI As String = Nothing


                    ' Assigning Nothing to a value type gives its default: 0 for Double, False for
                    ' Boolean and DateTime.MinValue for DateTime. The later "<> Nothing" tests on
                    ' the two update dates compare against that MinValue.
                    Dim WP_NUMERO_METRI_POSATI As Double = Nothing
                    Dim WP_DATA_META_POSATE_FINE_SCAVO As String = Nothing
                    Dim WP_DATA_META_POSATE_FINE_TUBAZIONE As DateTime = Nothing
                    Dim WP_DATA_POSA_CAVI As DateTime = Nothing
                    Dim WP_DATA_AGGIORNAMENTO As DateTime = Nothing

                    Dim WP_DATA_STESURA_COLLALINAZIONE As DateTime = Nothing
                    Dim WP_DATA_TRAINO_CAVI As DateTime = Nothing


                    Dim WP_NUMERO_METRI_COLLEGATI As Double = Nothing
                    Dim WP_DATA_AGGIORNAMENTO_MONCAVO As DateTime = Nothing
                    Dim WP_NUMERO_METRI_COLLEGATI_NOTE As String = Nothing

                    Dim WP_DATA_PROGRESS_WEB As DateTime = Nothing

                    Dim WP_NUMERO_METRI_TESTATI As Double = Nothing
                    Dim WP_DATA_TESTATI As DateTime = Nothing
                    Dim WP_DATA_TESTATI_INSERIMENTO As DateTime = Nothing
                    Dim WP_DATA_AGGIORNAMENTO_ESITO_TESTATI As DateTime = Nothing
                    Dim WP_ESITO_TESTATI As String = Nothing
                    ' These two flags are declared outside the read loop, so a value set by one
                    ' line persists into the next unless that next line sets it again.
                    Dim WP_CAVO_APPROVATO As Boolean = Nothing
                    Dim WP_CAVO_NOTE_APPROVAZIONE As String = Nothing

                    Dim WP_CAVO_RIFIUTATO As Boolean = Nothing
                    Dim WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE As String = Nothing
                    Dim WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE As String = Nothing
                    Dim WP_CAVO_RIFIUTATO_NOTE_STORICO As String = Nothing

                    Dim WP_DATA_AGGIORNAMENTO_SUPERVISORE As DateTime = Nothing
                    Dim WP_UTENTE_SUPERVISORE As String = Nothing

                    Dim WP_DATA_AGGIORNAMENTO_INSTALLATORE As DateTime = Nothing
                    Dim WP_UTENTE_INSTALLATORE As String = Nothing

#End Region


                    ' The dialog only picks the file; the file itself is read by the StreamReader
                    ' below.
                    Dim f As New OpenFileDialog
                    Dim fPay, fInclude, fExclude As String
                    Dim fKey, lIndex As Long

                    ' RestoreDirectory puts the process's current directory back after the dialog
                    ' closes, so browsing elsewhere does not change later relative paths.
                    f.RestoreDirectory = True
                    f.AddExtension = True
                    f.ValidateNames = True
                    f.ShowHelp = True
                    f.DefaultExt = "TXT"
                    f.FileName = ""
                    f.Title = "Open TXT Import Data"

                    f.Filter = "TXT (*.txt)|*.txt|All Files (*.*)|*.*"

                    f.FilterIndex = 1
                    ' Browsing starts in the application's own folder.
                    f.InitialDirectory = My.Application.Info.DirectoryPath



                    ' On Cancel nothing is read, but Update_DataBASE and the grid reload after
                    ' this If still run.
                    If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                        Me.Cursor = Cursors.WaitCursor


                        ' Using disposes the reader even if a line throws, so the file is released
                        ' before the Catch runs.
                        Using fs As New StreamReader(f.FileName)

                            Dim fields() As String
                            Dim vString As String

                            '-> RECUPERO RIGA DI TESTATA
                            RibbonProgressBar1.Minimum = 0
                            ' The whole file is read a second time just to count its lines. The
                            ' maximum therefore includes the header lines, and the bar stops short
                            ' by that number: a 104-line file with 4 headers ends at 100 of 104.
                            RibbonProgressBar1.Maximum = System.IO.File.ReadAllLines(f.FileName).Length

                            For i = 1 To CInt(NumOfHeadersRow)

                                vString = fs.ReadLine()

                            Next

                            ' Counts every data line read, whether or not it updated a row, and
                            ' drives the progress bar.
                            Dim RecIMPORTED As Integer = 0

                            While True

                                ' ReadLine returns Nothing at end of file, which ends the loop
                                ' through the test below.
                                vString = fs.ReadLine()

                                ' In VB, comparing a string to Nothing is also true for an empty
                                ' string. A blank line in the middle of the file therefore stops
                                ' the import just like the end of file.
                                If vString = Nothing Then Exit While

                                Me.Cursor = Cursors.WaitCursor

                                ' Splits on every pipe and keeps empty fields, so positions stay
                                ' fixed. A pipe inside a value shifts all later fields. Every line
                                ' must have at least 30 fields, because index 29 is read; a
                                ' shorter line throws and aborts the import.
                                fields = vString.Split("|")

                                ' Field 3 is the cable name used as the lookup key in the WHERE
                                ' clause below.
                                WP_NOME_DOC_TABELLA_CAVI = fields(3)

                                ' CDbl uses the current culture's decimal separator, so "12.5" and
                                ' "12,5" read differently depending on the machine. An empty or
                                ' non-numeric field throws.
                                WP_NUMERO_METRI_POSATI = CDbl(fields(16))

                                WP_DATA_META_POSATE_FINE_SCAVO = fields(19)

                                If fields(20) = "0" Then
                                    WP_CAVO_APPROVATO = False
                                ElseIf fields(20) = "1" Then
                                    WP_CAVO_APPROVATO = True
                                End If


                                WP_CAVO_NOTE_APPROVAZIONE = fields(21)


                                ' Same rule as the approval flag: values other than "0" or "1"
                                ' keep the previous line's value.
                                If fields(22) = "0" Then
                                    WP_CAVO_RIFIUTATO = False
                                ElseIf fields(22) = "1" Then
                                    WP_CAVO_RIFIUTATO = True
                                End If

                                ' The three note fields are copied as they are, including empty
                                ' strings, and overwrite whatever the row held.
                                WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE = fields(23)
                                WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE = fields(24)
                                WP_CAVO_RIFIUTATO_NOTE_STORICO = fields(25)

                                ' The all-zero date text cannot become a DateTime. It maps to
                                ' DateTime.MinValue, which the write step below treats as "leave
                                ' the stored date alone".
                                If fields(26) = "0000-00-00" Then
                                    WP_DATA_AGGIORNAMENTO_SUPERVISORE = Nothing

                                Else
                                    Dim ANNO As String = Nothing
                                    Dim MESE As String = Nothing
                                    Dim GIORNO As String = Nothing

                                    ' These substrings are not used afterwards, but they still
                                    ' require at least 10 characters. A shorter date text throws
                                    ' ArgumentOutOfRangeException here before Date.Parse is
                                    ' reached.
                                    ANNO = fields(26).Substring(0, 4)
                                    MESE = fields(26).Substring(5, 2)
                                    GIORNO = fields(26).Substring(8, 2)

                                    ' Date.Parse uses the current culture and keeps any time part
                                    ' that follows the date.
                                    WP_DATA_AGGIORNAMENTO_SUPERVISORE = Date.Parse((fields(26)))

                                End If

                                WP_UTENTE_SUPERVISORE = fields(27)

                                ' The installer date follows the same rules as the supervisor
                                ' date: the zero text means "do not write", and other text needs
                                ' at least 10 characters and must parse.
                                If fields(28) = "0000-00-00" Then
                                    WP_DATA_AGGIORNAMENTO_INSTALLATORE = Nothing

                                Else
                                    Dim ANNO As String = Nothing
                                    Dim MESE As String = Nothing
                                    Dim GIORNO As String = Nothing

                                    ANNO = fields(28).Substring(0, 4)
                                    MESE = fields(28).Substring(5, 2)
                                    GIORNO = fields(28).Substring(8, 2)

                                    WP_DATA_AGGIORNAMENTO_INSTALLATORE = Date.Parse((fields(28)))

                                End If

                                ' Field 29 is the highest index read on each line.
                                WP_UTENTE_INSTALLATORE = fields(29)


                                ' OleDb parameters are positional ('?'), so the "@CAVO" name below is
                                ' ignored and only the order counts. = matches the exact cable name.
                                Dim QUERY_SORGENTE_Import_Data As String = "Select * FROM TABELLA_CAVI WHERE CAVO = ? ;"

                                ' A new connection is built for each file line from the connection
                                ' string in My.Settings.TORMEDOR_PRJ_strConn, so a file of N lines
                                ' runs N separate queries.
                                Dim TORMEDOR_con As New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)

                                TORMEDOR_con.Open()

                                Dim TORMEDOR_dataSet_Work_PROGRESS As New DataSet
                                Dim TORMEDOR_dataAdapter_Work_PROGRESS As OleDbDataAdapter
                                Dim TORMEDOR_commandBuilder_Work_PROGRESS As OleDbCommandBuilder
                                ' The adapter holds the SELECT with the cable-name parameter bound
                                ' to field 3.
                                TORMEDOR_dataAdapter_Work_PROGRESS = New OleDbDataAdapter(QUERY_SORGENTE_Import_Data, TORMEDOR_con)
                                TORMEDOR_dataAdapter_Work_PROGRESS.SelectCommand.Parameters.AddWithValue("@CAVO", WP_NOME_DOC_TABELLA_CAVI)
                                ' The command builder derives the UPDATE command from this SELECT
                                ' when Update is called. That requires TABELLA_CAVI to expose a
                                ' primary key or unique column in the SELECT * result.
                                TORMEDOR_commandBuilder_Work_PROGRESS = New OleDbCommandBuilder(TORMEDOR_dataAdapter_Work_PROGRESS)
                                Try
                                    ' Fill loads every row whose CAVO equals the name into
                                    ' "TMP_TABLE". Finally closes the connection even if the query
                                    ' fails.
                                    TORMEDOR_dataAdapter_Work_PROGRESS.Fill(TORMEDOR_dataSet_Work_PROGRESS, "TMP_TABLE")
                                Finally
                                    TORMEDOR_con.Close()
                                End Try


                                Dim CAVI_COUNTS As Integer = 0

                                ' The number of matching rows decides whether this line writes
                                ' anything.
                                CAVI_COUNTS = TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows.Count

                                ' The test is true only for exactly one match. With zero matches,
                                ' or with duplicates such as two rows sharing the name, the line
                                ' is skipped silently but still counted.
                                If CAVI_COUNTS - 1 = 0 Then

                                    ' The laid length is written only when it is above zero, so a
                                    ' line with 0 meters keeps the length already stored.
                                    If WP_NUMERO_METRI_POSATI > 0 Then TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("LUNGHEZZA_POSATA") = CDbl(WP_NUMERO_METRI_POSATI)

                                    ' Both flags are always written, so a "0" in the file clears
                                    ' an approval or rejection already stored.
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_CAVO_APPROVATO") = CBool(WP_CAVO_APPROVATO)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_CAVO_NOTE_APPROVAZIONE") = CStr(WP_CAVO_NOTE_APPROVAZIONE)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_CAVO_RIFIUTATO") = CBool(WP_CAVO_RIFIUTATO)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE") = CStr(WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE") = CStr(WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_CAVO_RIFIUTATO_NOTE_STORICO") = CStr(WP_CAVO_RIFIUTATO_NOTE_STORICO)

                                    ' Each date is written only when it was not the zero date, so
                                    ' the file can set a date but never clear one. The user names
                                    ' are written unconditionally.
                                    If WP_DATA_AGGIORNAMENTO_SUPERVISORE <> Nothing Then TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_DATA_AGGIORNAMENTO_SUPERVISORE") = CDate(WP_DATA_AGGIORNAMENTO_SUPERVISORE)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_UTENTE_SUPERVISORE") = CStr(WP_UTENTE_SUPERVISORE)
                                    If WP_DATA_AGGIORNAMENTO_INSTALLATORE <> Nothing Then TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_DATA_AGGIORNAMENTO_INSTALLATORE") = CDate(WP_DATA_AGGIORNAMENTO_INSTALLATORE)
                                    TORMEDOR_dataSet_Work_PROGRESS.Tables("TMP_TABLE").Rows(0).Item("WP_UTENTE_INSTALLATORE") = CStr(WP_UTENTE_INSTALLATORE)

                                    ' Sends the modified row back through the builder-generated
                                    ' UPDATE. The adapter opens the closed connection for this
                                    ' call and closes it again.
                                    TORMEDOR_dataAdapter_Work_PROGRESS.Update(TORMEDOR_dataSet_Work_PROGRESS, "TMP_TABLE")

                                End If

                                RecIMPORTED += 1

                                ' DoEvents repaints the progress bar and keeps the form
                                ' responsive, but it also lets other menu clicks run while the
                                ' import is in progress.
                                Application.DoEvents()

                                ' This value never goes past the maximum, since the data lines are
                                ' always fewer than the total line count.
                                RibbonProgressBar1.Value = RecIMPORTED

                            End While

                            fs.Close()
                        End Using

                    End If

                    ' Runs after every pass through the branch, including when the file dialog was
                    ' cancelled.
                    Update_DataBASE()

                    ' Reloads only cables whose QUADRO_RIFERIMENTO matches a QUADRO in
                    ' CAPITOLI_TABELLA_CAVI, and drops names starting with BRIDGE. The sort order
                    ' is whatever QRY_STRING_Order_WorkProgress holds, appended as raw SQL.
                    Dim WP_Work_PROGRESS_QRY As String = "SELECT TABELLA_CAVI.* FROM TABELLA_CAVI INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) ORDER BY " + QRY_STRING_Order_WorkProgress

                    Load_DataBASE(WP_Work_PROGRESS_QRY)

            End Select

            ' This is the normal exit. The Catch repeats this cleanup because an exception skips
            ' these lines.
            RibbonProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
            Exit Sub

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            ' A StackFrame built with no arguments describes the current method, so sf.Name is
            ' this handler's name and shows where the error came from.
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"

            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            ' The same text is shown, logged and copied, so a user can paste exactly what the log
            ' holds.
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

            ' The clipboard is cleared before the message is placed on it, replacing anything the
            ' user had copied.
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(strMessage)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------
    '    DOWNLOAD DATABASE DATA FROM THE WEB
    '-------------------------------------------------------------------------------------------------------------------------
    Private Sub ImportDataFromWEBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDataFromWEBToolStripMenuItem.Click

    End Sub

#End Region

#Region "PRINT DATA"

    '------------------------------------------------------------------------------------------------------------------------
    '
    ' PRINT DATA 
    '
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub PrintWEBDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintWEBDataToolStripMenuItem.Click

        ' Any exception in setting up the report or showing its form is reported here.
        Try

            ' The report name and its query are passed only through these two settings, and they
            ' are changed in memory only, because nothing here calls My.Settings.Save.
            My.Settings.TORMEDOR_WorK_PROGRESS_REPORT = "ALL_CABLE_WEB"
            ' Unlike the grid reload after an import, this query takes every cable, with no join
            ' and no BRIDGE filter. It sorts by CODICE_CAVO, then DA_QUADRO, DA_MORSETTIERA,
            ' A_QUADRO, A_MORSETTIERA and CAVO.
            My.Settings.TORMEDOR_WorK_PROGRESS_REPORT_QRY = "SELECT TABELLA_CAVI.* FROM(TABELLA_CAVI) " +
                                                                               "ORDER BY TABELLA_CAVI.CODICE_CAVO, " +
                                                                               "TABELLA_CAVI.DA_QUADRO, " +
                                                                               "TABELLA_CAVI.DA_MORSETTIERA, " +
                                                                               "TABELLA_CAVI.A_QUADRO, " +
                                                                               "TABELLA_CAVI.A_MORSETTIERA, " +
                                                                               "TABELLA_CAVI.CAVO "


            ' The settings are written before Show, so the report form sees this pair whenever it
            ' reads them.
            PRJ_Work_PROGRESS_REPORT.Show()

        Catch ex As Exception
            ' There is no progress bar to hide here, so only the cursor is restored before the
            ' error is reported.
            Me.Cursor = Cursors.Default
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"

            ' The error is reported in the same three ways as the import: message box, event log
            ' and clipboard.
            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(strMessage)
        End Try

    End Sub

#End Region


#Region "INSERT DATA"


    '---------------------------------------------------------------------------------------------------------------
    '   INSERT DEFAULT CABLE LIST N.
    '---------------------------------------------------------------------------------------------------------------
    Private Sub InsertCableListNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertCableListNToolStripMenuItem.Click
        ' An exception while writing grid cells stops the loop partway through. Rows already set
        ' keep the new value, and ToolStripButton1 stays as it was.
        Try

            ' The prompt starts from My.Settings.Project_Info_CABLELISTN. InputBox returns an
            ' empty string on Cancel.
            Dim NewValue As String = InputBox("Cable List N.:", "Pelrerio Info", My.Settings.Project_Info_CABLELISTN)

            ' An empty string equals Nothing in VB, so both Cancel and a cleared box end the
            ' handler before any row changes.
            If NewValue = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            Else
                ' The confirmation defaults to No, so Enter aborts.
                If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' DoEvents lets the dialogs finish repainting before the wait cursor is set.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_Number As Integer = -1

            ' With AllowAddNew the grid shows an extra empty add-new row at the bottom, which is
            ' left out. For example, 10 data rows plus the add-new row give a count of 11, a last
            ' index of 9, and indices 0 to 9 are written.
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            ' Row indices start at 0 and run up to and including Row_Number.
            Dim Row_INDEX As Integer = 0


#Region "PROGRESS BAR AND PLC COLLECTION"


            ' The bar runs from 0 to the last row index. For an empty grid without the add-new
            ' row, Row_Number is -1 and the loop body never runs.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_Number
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()
#End Region

            ''---------------------------------------------------------------------------

            While Row_INDEX <= Row_Number

                ' Setting Row moves the grid's current row, and the Columns(...).Value assignment
                ' below writes into that current row. The two steps must stay in this order.
                C1TrueDBGrid1.Row = Row_INDEX

                '-----------------------------------------------
                '   VALORI COSTANTI
                '-----------------------------------------------                   

                C1TrueDBGrid1.Columns("WP_NOME_DOC_TABELLA_CAVI").Value = NewValue

                '--------------------------------------------------------------
                '   VISUALIZZO INFORMAZIONI SUL PASSO CORRENTE
                '--------------------------------------------------------------

                RibbonProgressBar1.Value = Row_INDEX
                ' Shows progress as index over last index, for example "Row:3/9", so the text ends
                ' one below the number of rows written.
                RibbonButton1.Text = "Row:" & CStr(Row_INDEX) & "/" & CStr(Row_Number)
                ' DoEvents repaints the label and bar on every row but also allows user input
                ' while the loop is still moving the current row.
                Application.DoEvents()

                '--------------------------------------------------------------

                Row_INDEX += 1

            End While

            '--------------------------------------------------------------

            ToolStripButton1.Enabled = True

            ' This is reached only when every row was written without an exception.
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(strMessage)

            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

        End Try

    End Sub


    '---------------------------------------------------------------------------------------------------------------
    '   INSERT DEFAULT SYSTEMS
    '---------------------------------------------------------------------------------------------------------------
    Private Sub InsertSystemsDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertSystemsDataToolStripMenuItem.Click
        ' Same flow as the cable-list handler, but it writes WP_TIPO_IMPIANTO and takes its
        ' default from My.Settings.Project_Info_SYSTEMS.
        Try

            ' Cancel gives an empty string, which the next test treats the same as Nothing.
            Dim NewValue As String = InputBox("Systems:", "Pelrerio Info", My.Settings.Project_Info_SYSTEMS)

            ' An empty or cancelled input changes no row.
            If NewValue = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            Else
                ' Declining leaves the grid untouched. The wait cursor has not been set yet at
                ' this point.
                If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_Number As Integer = -1

            ' Leaves out the add-new placeholder row when the grid shows one, so it is never
            ' filled with the value.
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim Row_INDEX As Integer = 0


#Region "PROGRESS BAR AND PLC COLLECTION"


            ' The bar's range matches the loop's index range, 0 to Row_Number.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_Number
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()
#End Region

            ''---------------------------------------------------------------------------

            While Row_INDEX <= Row_Number

                ' The current row must move before the column value is set, because the value goes
                ' to whichever row is current.
                C1TrueDBGrid1.Row = Row_INDEX

                '-----------------------------------------------
                '   VALORI COSTANTI
                '-----------------------------------------------                   

                C1TrueDBGrid1.Columns("WP_TIPO_IMPIANTO").Value = NewValue

                '--------------------------------------------------------------
                '   VISUALIZZO INFORMAZIONI SUL PASSO CORRENTE
                '--------------------------------------------------------------

                RibbonProgressBar1.Value = Row_INDEX
                ' The label counts zero-based indices, so a grid with 10 rows ends at "Row:9/9".
                RibbonButton1.Text = "Row:" & CStr(Row_INDEX) & "/" & CStr(Row_Number)
                Application.DoEvents()

                '--------------------------------------------------------------

                Row_INDEX += 1

            End While

            '--------------------------------------------------------------

            ToolStripButton1.Enabled = True

            ' Changes so far exist only in the grid and its data source. Nothing in this handler
            ' writes them to the database.
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(strMessage)

            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

        End Try

    End Sub

    '---------------------------------------------------------------------------------------------------------------
    '   INSERT DEFAULT MACROAREA
    '---------------------------------------------------------------------------------------------------------------
    Private Sub InsertMacroAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertMacroAreaToolStripMenuItem.Click
        ' Same flow again, writing WP_MACRO_AREA with the default from
        ' My.Settings.Project_Info_MACROAREA.
        Try

            ' The setting only pre-fills the prompt; the value typed here is not stored back into
            ' the setting.
            Dim NewValue As String = InputBox("Macro Area:", "Pelrerio Info", My.Settings.Project_Info_MACROAREA)

            ' Cancel or an empty box ends the handler before any row changes.
            If NewValue = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            Else
                ' Declining exits without touching any row.
                If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_Number As Integer = -1

            ' With AllowAddNew the last grid row is the add-new placeholder and is skipped.
            ' Otherwise every row is written.
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim Row_INDEX As Integer = 0


#Region "PROGRESS BAR AND PLC COLLECTION"


            ' The bar is shown before the loop and hidden both on success and in the Catch.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_Number
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()
#End Region

            ''---------------------------------------------------------------------------

            While Row_INDEX <= Row_Number

                ' Moves the current row first, so the assignment below lands on this row.
                C1TrueDBGrid1.Row = Row_INDEX

                '-----------------------------------------------
                '   VALORI COSTANTI
                '-----------------------------------------------                   

                C1TrueDBGrid1.Columns("WP_MACRO_AREA").Value = NewValue

                '--------------------------------------------------------------
                '   VISUALIZZO INFORMAZIONI SUL PASSO CORRENTE
                '--------------------------------------------------------------

                RibbonProgressBar1.Value = Row_INDEX
                ' Shows the current row index against the last index.
                RibbonButton1.Text = "Row:" & CStr(Row_INDEX) & "/" & CStr(Row_Number)
                Application.DoEvents()

                '--------------------------------------------------------------

                Row_INDEX += 1

            End While

            '--------------------------------------------------------------

            ToolStripButton1.Enabled = True

            ' Reached only when every row was written without an exception.
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(strMessage)

            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

        End Try

    End Sub

    '---------------------------------------------------------------------------------------------------------------
    '  INSERT DEFAULT AREA IMPIANTI
    '---------------------------------------------------------------------------------------------------------------
    Private Sub InsertPlantUnitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertPlantUnitToolStripMenuItem.Click
        ' Writes WP_AREA_IMPIANTO. Unlike the three handlers above, its default is the fixed
        ' prefix "PU_" rather than a setting.
        Try

            ' The user is expected to complete the "PU_" prefix. Accepting it as it is writes
            ' "PU_" into every row.
            Dim NewValue As String = InputBox("Plant Unit:", "Pelrerio Info", "PU_")

            ' Only an empty result (Cancel or a cleared box) stops here; the unchanged prefix
            ' passes.
            If NewValue = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            Else
                ' Declining exits before any row changes.
                If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_Number As Integer = -1

            ' Stops before the add-new placeholder row when the grid shows one.
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim Row_INDEX As Integer = 0


#Region "PROGRESS BAR AND PLC COLLECTION"


            ' The bar's range matches the loop's index range.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_Number
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()
#End Region

            ''---------------------------------------------------------------------------

            While Row_INDEX <= Row_Number

                ' Sets the current row; the column assignment that follows depends on it.
                C1TrueDBGrid1.Row = Row_INDEX

                '-----------------------------------------------
                '   VALORI COSTANTI
                '-----------------------------------------------                   

                C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO").Value = NewValue

                '--------------------------------------------------------------
                '   VISUALIZZO INFORMAZIONI SUL PASSO CORRENTE
                '--------------------------------------------------------------

                RibbonProgressBar1.Value = Row_INDEX
                ' Label text is "Row:index/last index".
                RibbonButton1.Text = "Row:" & CStr(Row_INDEX) & "/" & CStr(Row_Number)
                Application.DoEvents()

                '--------------------------------------------------------------

                Row_INDEX += 1

            End While

            '--------------------------------------------------------------

            ToolStripButton1.Enabled = True

            ' Reached only when every row was written without an exception.
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(strMessage)

            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

        End Try

    End Sub


    '---------------------------------------------------------------------------------------------------------------
    '  INSERT DEFAULT AREA IMPIANTI DESCRIZIONE
    '---------------------------------------------------------------------------------------------------------------
    Private Sub InsertPlantUnitsNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertPlantUnitsNameToolStripMenuItem.Click
        ' Writes WP_AREA_IMPIANTO_DESCRIPTION's column WP_AREA_IMPIANTO_DESCRIZIONE, using the
        ' fixed default "PU_Name_"; the prompt text is the same as in the plant-unit handler, so
        ' the two dialogs look alike.
        Try

            ' As with "PU_", accepting the default writes the bare prefix into every row.
            Dim NewValue As String = InputBox("Plant Unit:", "Pelrerio Info", "PU_Name_")

            ' Cancel or an empty box changes nothing.
            If NewValue = Nothing Then
                MsgBox("Exit function, CHAR null ...", MsgBoxStyle.Exclamation, "Pelrerio Info ...")
                Exit Sub
            Else
                ' Declining exits before the wait cursor is set.
                If MessageBox.Show("Do you want insert new data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim Row_Number As Integer = -1

            ' Leaves out the add-new placeholder row when the grid shows one.
            If C1TrueDBGrid1.AllowAddNew = True Then
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 2
            Else
                Row_Number = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            End If

            Dim Row_INDEX As Integer = 0


#Region "PROGRESS BAR AND PLC COLLECTION"


            ' The bar's range matches the loop's index range, 0 to Row_Number.
            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = Row_Number
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()
#End Region

            ''---------------------------------------------------------------------------

            While Row_INDEX <= Row_Number

                ' Sets the current row before writing, so each pass updates a different row.
                C1TrueDBGrid1.Row = Row_INDEX

                '-----------------------------------------------
                '   VALORI COSTANTI
                '-----------------------------------------------                   

                C1TrueDBGrid1.Columns("WP_AREA_IMPIANTO_DESCRIZIONE").Value = NewValue

                '--------------------------------------------------------------
                '   VISUALIZZO INFORMAZIONI SUL PASSO CORRENTE
                '--------------------------------------------------------------

                RibbonProgressBar1.Value = Row_INDEX
                ' Shows the current row index against the last index.
                RibbonButton1.Text = "Row:" & CStr(Row_INDEX) & "/" & CStr(Row_Number)
                Application.DoEvents()

                '--------------------------------------------------------------

                Row_INDEX += 1

            End While

            '--------------------------------------------------------------

            ToolStripButton1.Enabled = True

            ' Reached only when every row was written without an exception.
            MsgBox("UPDATE function completed successfully ... ", MsgBoxStyle.Information, "Pelrerio Info ...")

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            ' Cleanup and reporting follow the same pattern as the other insert handlers: restore
            ' the cursor, hide the bar, then clear the clipboard and copy, show and log the
            ' message.
            Me.Cursor = Cursors.Default
            RibbonProgressBar1.Visible = False
            Clipboard.Clear()
            Dim st As New System.Diagnostics.StackFrame()
            Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim strMessage As String = ex.Message + vbCrLf + "(" + Me.Name + " - " + sf.Name + ")"
            Clipboard.SetText(strMessage)

            MsgBox(strMessage, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + strMessage)

        End Try

    End Sub

#End Region


End Class
