' Imports an EPLAN wire list, in CSV form, into the project's Access database as cables and their
' interconnections. Button1 picks the file, shows its text and counts its lines. Button2 reads the
' file line by line and groups adjacent lines that share a cable name into one DATI_CAVO table. It
' hands each table to Elaborazione_DatiCAVO, which normalises the from and to sides, inserts the
' cable and one interconnection per row, and writes both log files. The three Scansione_ functions
' split EPLAN designations on their '+', '-', '.' and ':' positions. The load and close handlers
' compact the database and record the time spent in the form.
Imports CalraRio
Imports TORMEDOR_Event_MANAGEMENT
Imports System.IO
Imports System.Data.OleDb

Public Class PRJ_Import_EPLAN

    ''' <summary>
    ''' Loads the chosen file only to preview it. The line count it leaves in Label3 is what Button2
    ''' later uses as the progress bar maximum.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Application.DoEvents()
            ' FileName starts as "", so a cancelled dialog leaves it empty and the check below
            ' exits before any file is opened.
            Dim OPEN_dialog = New OpenFileDialog With {.RestoreDirectory = True, .AddExtension = True, .ValidateNames = True, .ShowHelp = True, .DefaultExt = "dan", .FileName = "", .Title = "Open Eplan file db", .Filter = "Eplan (*.csv)|*.csv|All Files (*.*)|*.*", .FilterIndex = 1, .InitialDirectory = My.Application.Info.DirectoryPath}
            If OPEN_dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' Drops the last four characters, the ".csv" extension, and upper-cases the rest,
                ' e.g. "plant.csv" gives "PLANT". Button2 puts this text into both log file names.
                CheckBox1.Text = UCase(Mid(OPEN_dialog.SafeFileName, 1, (Len(OPEN_dialog.SafeFileName) - 4)))
                ' Setting Checked raises CheckBox1_CheckedChanged. While CheckBox2 is unchecked,
                ' that handler disables CheckBox1 and clears TextBox1, so the next two lines must
                ' stay after this one to restore both. If CheckBox1 was already checked, no event
                ' fires.
                CheckBox1.Checked = True
                CheckBox1.Enabled = True
                TextBox1.Text = OPEN_dialog.FileName
            End If
            If OPEN_dialog.FileName = "" Then Exit Sub
            Dim MyFile As New System.IO.FileInfo(OPEN_dialog.FileName)
            Dim contanumero As Integer = 0
            If MyFile.Exists Then
                TextBox2.Clear()
                contanumero = 0
                ' File number 1 is also used by Button2. The FileClose() below has no arguments,
                ' so it closes every open file number.
                FileOpen(1, OPEN_dialog.FileName, OpenMode.Input)
                If Not EOF(1) Then
                    Dim Contenuto_file As String = Nothing
                    Do While Not EOF(1)
                        ' Rebuilds the whole file with CRLF endings and counts every line, headers
                        ' and blank lines included, so the count matches the physical lines that
                        ' Button2 walks.
                        Contenuto_file = Contenuto_file & LineInput(1) & vbCrLf
                        contanumero = contanumero + 1 : Me.Cursor = Cursors.WaitCursor
                    Loop
                    TextBox2.Text = Contenuto_file
                End If
            End If
            ' Stays 0 for a missing or empty file. Button2 reads it back with Val, so a 0 here
            ' gives a progress bar that never moves.
            Label3.Text = contanumero
            FileClose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Shared error pattern: the message gets the form name and the name of the running
            ' handler, taken from a new StackFrame. It is copied to the clipboard, shown, and
            ' written to the event log with RegistrazioneEVENTO.
            Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & messaggio_errore)
        End Try
    End Sub

    ''' <summary>The cables that the import of Button2 really inserts (an existing cable is refused and not counted).</summary>
    Private numero_CAVI As Integer

    ''' <summary>
    ''' Imports the chosen EPLAN export, read line by line. Each line is one wire: cable designation;
    ''' from terminal; to terminal (";"-separated, further columns ignored), e.g.
    ''' "=A1+QA001-W1;=A1+QA001-X1:5;=A1+QB01-X2:5". The header lines ticked in CheckBox3/CheckBox4 are
    ''' skipped. The adjacent lines of one cable fill DATI_CAVO (column 1 from Scansione_EPLAN_RECORD_Cavo,
    ''' columns 2-5 and 6-9 from Scansione_EPLAN_RECORD_Quadro), which Elaborazione_DatiCAVO loads into the
    ''' project. Log #2 gets every processing step, log #3 the records and the lines not imported; #3 is then
    ''' shown in TextBox3.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Needs a path in TextBox1 that still exists. Clearing CheckBox1 empties TextBox1, and
            ' that stops the import here.
            If TextBox1.Text = "" OrElse Not File.Exists(TextBox1.Text) Then MsgBox("Select an Eplan file db to continue ...", MsgBoxStyle.Exclamation, "Pelrerio Info") : Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' Both logs go into the project folder. For example, project "P1" with file text
            ' "PLANT" gives "P1 (Eplan PLANT LOG).txt" and "P1 (Eplan PLANT IMPORT).txt".
            Dim LOG_Elaborazione As String = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (Eplan " & CheckBox1.Text & " LOG).txt"
            Dim LOG_Importazione As String = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (Eplan " & CheckBox1.Text & " IMPORT).txt"
            ' Number 1 is the input. Numbers 2 and 3 are opened for Output, so earlier logs of the
            ' same name are overwritten. Elaborazione_DatiCAVO prints into 2 and 3, so both must
            ' be open before it is first called.
            FileOpen(1, TextBox1.Text, OpenMode.Input) : FileOpen(2, LOG_Elaborazione, OpenMode.Output) : FileOpen(3, LOG_Importazione, OpenMode.Output)
            ' CheckBox2 is cleared for the run and set again only after a completed import. While
            ' it is clear, any change to CheckBox1 clears the chosen path.
            ProgressBar1.Value = 0 : ProgressBar1.Maximum = CInt(Val(Label3.Text)) : TextBox3.Clear() : CheckBox2.Checked = False
            ' DATI_CAVO has 101 rows and 10 columns. riga_CAVO is the next free row of the cable
            ' being gathered. numero_CAVI is reset here because Elaborazione_DatiCAVO increments
            ' it.
            Dim DATI_CAVO(100, 9) As Object : Dim riga_CAVO As Integer = 0 : Dim numero_RIGA As Integer = 0 : numero_CAVI = 0 : Dim righe_SCARTATE As Integer = 0
            Do While Not EOF(1)
                ' numero_RIGA counts every physical line, skipped ones included, so the line
                ' numbers in the logs match the file.
                Dim EPLAN_RIGA As String = LineInput(1) : numero_RIGA = numero_RIGA + 1
                ' The guard keeps Value within Maximum when the file has more lines than Label3
                ' recorded.
                If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
                If (numero_RIGA = 1 And CheckBox3.Checked) Or (numero_RIGA = 2 And CheckBox4.Checked) Or EPLAN_RIGA.Trim = "" Then Continue Do
                Dim EPLAN_CAMPI() As String = EPLAN_RIGA.Split(";"c)
                If EPLAN_CAMPI.Length < 3 OrElse EPLAN_CAMPI(0).Trim = "" OrElse EPLAN_CAMPI(1).Trim = "" OrElse EPLAN_CAMPI(2).Trim = "" Then
                    ' A line without cable, from and to is not imported; the log keeps it.
                    Print(2, vbTab & "** ERROR ** LINE " & numero_RIGA & " NOT IMPORTED: " & EPLAN_RIGA & vbCrLf & vbCrLf)
                    Print(3, "** ERROR ** LINE " & numero_RIGA & " NOT IMPORTED:" & vbTab & EPLAN_RIGA & vbCrLf & vbCrLf)
                    righe_SCARTATE = righe_SCARTATE + 1 : Continue Do
                End If
                ' A new cable name (or a full table) hands the cable read so far to the import, which empties the table.
                If riga_CAVO > 0 AndAlso (EPLAN_CAMPI(0).Trim <> DATI_CAVO(0, 0) Or riga_CAVO > 100) Then Elaborazione_DatiCAVO(DATI_CAVO) : riga_CAVO = 0
                DATI_CAVO(riga_CAVO, 0) = EPLAN_CAMPI(0).Trim
                ' Column 1 is the reference cabinet taken from the cable name, e.g. "=A1+QA001-W1"
                ' gives "=A1+QA001".
                DATI_CAVO(riga_CAVO, 1) = Scansione_EPLAN_RECORD_Cavo(EPLAN_CAMPI(0).Trim)
                ' Appending "|||" keeps at least four parts after Split, even when the scan
                ' returns -1 from its error path. Only parts 0 to 3 are used.
                Dim EPLAN_DA() As String = (Scansione_EPLAN_RECORD_Quadro(EPLAN_CAMPI(1).Trim) & "|||").Split("|"c)
                Dim EPLAN_A() As String = (Scansione_EPLAN_RECORD_Quadro(EPLAN_CAMPI(2).Trim) & "|||").Split("|"c)
                ' For each side the four parts are cabinet, strip, connection and the original
                ' EPLAN text. They go to columns 2-5 for the from side and 6-9 for the to side.
                For KKK As Integer = 0 To 3
                    DATI_CAVO(riga_CAVO, 2 + KKK) = EPLAN_DA(KKK) : DATI_CAVO(riga_CAVO, 6 + KKK) = EPLAN_A(KKK)
                Next KKK
                riga_CAVO = riga_CAVO + 1
            Loop
            ' The last cable has no following name change to trigger it, so it is flushed here.
            If riga_CAVO > 0 Then Elaborazione_DatiCAVO(DATI_CAVO)
            FileClose(1, 2, 3)
            ' The import log is read only after FileClose, so everything printed to number 3 is on
            ' disk.
            TextBox3.Text = File.ReadAllText(LOG_Importazione)
            CheckBox2.Checked = True
            Me.Cursor = Cursors.Default
            RegistrazioneEVENTO("IMPORT EPLAN " & TextBox1.Text & " (" & numero_CAVI & " cables, " & righe_SCARTATE & " lines not imported)")
            MsgBox("Eplan data imported: " & numero_CAVI & " cables, " & righe_SCARTATE & " lines not imported ..." & vbCrLf & LOG_Importazione, MsgBoxStyle.Information, "Pelrerio Info")
        Catch ex As Exception
            ' Releases numbers 1 to 3, so a later run can open them again.
            FileClose(1, 2, 3)
            Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & messaggio_errore)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Once an import has set CheckBox2, changing CheckBox1 no longer clears the path. Before that,
    ''' any change disables CheckBox1 and empties TextBox1.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox2.Checked = False Then
            CheckBox1.Enabled = False : TextBox1.Text = ""
        End If
    End Sub

    Private Sub PRJ_Import_EPLAN_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The working time is the whole minutes between the start time kept in StartUP_Label and
        ' now, as counted by DateDiff.
        Try : RegistrazioneEVENTO("CLOSE " & Me.Text) : RegistrazioneSTATISTICA(" (" & StartUP_Label.Text & ")-(" & Date.Now.ToString & ")  | Working AREA: " & Me.Text & " | Working TIME minutes: " & DateDiff(DateInterval.Minute, Date.Parse(StartUP_Label.Text), Date.Now).ToString) : Catch ex As Exception : Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & messaggio_errore) : End Try
    End Sub

    Private Sub PRJ_Import_EPLAN_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' The hidden label keeps the opening time as text. FormClosed parses it back with
            ' Date.Parse.
            StartUP_Label.Visible = False : StartUP_Label.Text = Date.Now.ToString
            ' Compacts the project database before any work in this form, and reports only when
            ' compaction returns True.
            If TORMEDOR_Managment_DB.CompattaDB_Pelrerio(My.Settings.ProjectNAME, My.Settings.ProjectNAME_FOLDER, My.Settings.ProjectNAME_ACCDB, My.Settings.ProjectNAME_ACCDB_PASS) = True Then MsgBox("Database Successfully Compacted ", vbInformation, "Pelrerio Info")
            RegistrazioneEVENTO("OPEN " & Me.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod()
            Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")"
            Clipboard.SetText(messaggio_errore)
            MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & messaggio_errore)
        End Try
    End Sub

    ''' <summary>
    ''' Extracts the reference cabinet from a cable name, using the 1-based positions of the first
    ''' '+', '-' and '.' (InStr gives 0 when a character is absent). The branch depends on the gap,
    ''' the count of characters between '+' and '-', which is loc_meno - 1 - loc_piu. Each If runs
    ''' in turn, so a later match overrides an earlier one.
    ''' </summary>
    Public Function Scansione_EPLAN_RECORD_Cavo(ByVal EPLAN_RECORD As String)
        Try
            Dim loc_piu As Integer = -1 : Dim loc_meno As Integer = -1 : Dim loc_punto As Integer = -1
            loc_piu = InStr(1, EPLAN_RECORD, "+") : loc_meno = InStr(1, EPLAN_RECORD, "-") : loc_punto = InStr(1, EPLAN_RECORD, ".")
            Dim Cavo_Risulztante As String = Nothing
            ' Gap 5, no dot: for "=A1+QA001-W1", '+' is at 4 and '-' at 10, so the gap is 5 and
            ' the result is the text before '-', "=A1+QA001".
            If (loc_meno - 1 - loc_piu = 5 And loc_punto = 0) Then Cavo_Risulztante = EPLAN_RECORD.Substring(0, loc_meno - 1)
            ' Gap 4, no dot: "=A1+QB01-W2" has '+' at 4 and '-' at 9, and gives "=A1+QB01".
            If (loc_meno - 1 - loc_piu = 4 And loc_punto = 0) Then Cavo_Risulztante = EPLAN_RECORD.Substring(0, loc_meno - 1)
            ' Gap over 5, no dot: "=" plus everything after '+', e.g. "=A1+QA0012-W1" gives
            ' "=QA0012-W1". With no '+', everything is kept behind a new "=".
            If (loc_meno - 1 - loc_piu > 5 And loc_punto = 0) Then Cavo_Risulztante = "=" & EPLAN_RECORD.Substring(loc_piu, (Len(EPLAN_RECORD) - loc_piu))
            If (loc_meno - 1 - loc_piu > 5 And loc_punto <> 0 And loc_punto > loc_meno) Then Cavo_Risulztante = "=" & EPLAN_RECORD.Substring(loc_piu, (Len(EPLAN_RECORD) - loc_piu))
            ' Gap over 5 with a dot between '+' and '-': keeps the text before the dot, e.g.
            ' "=A1+QA.0012-W1" gives "=A1+QA".
            If (loc_meno - 1 - loc_piu > 5 And loc_punto > loc_piu And loc_punto < loc_meno) Then Cavo_Risulztante = EPLAN_RECORD.Substring(0, (loc_punto - 1))
            ' Fewer than 4 between, a missing '-', or '-' before '+' all end here as "** ERROR
            ' **".
            If (loc_meno - 1 - loc_piu < 4) Then Cavo_Risulztante = "** ERROR **"
            ' A dot with a gap of 4 or 5, or a dot before '+' with a gap over 5, matches no branch
            ' and returns Nothing. That value later reaches the database as "".
            Return Cavo_Risulztante
        Catch ex As Exception
            Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            ' The function has no declared type, so -1 is returned as an Object. Callers
            ' concatenate it as text.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Splits one terminal designation into "cabinet|strip|connection|original", using the same gap
    ''' rules as Scansione_EPLAN_RECORD_Cavo. The text after the first ':' is treated as the
    ''' connection.
    ''' </summary>
    Public Function Scansione_EPLAN_RECORD_Quadro(ByVal EPLAN_RECORD As String)
        Try
            Dim loc_doppio_punto As Integer = -1 : Dim loc_piu As Integer = -1 : Dim loc_meno As Integer = -1 : Dim loc_punto As Integer = -1
            ' All positions are taken from the full record, before the ':' part is cut off. Later
            ' substrings use these positions on the shortened record.
            loc_doppio_punto = InStr(1, EPLAN_RECORD, ":") : loc_piu = InStr(1, EPLAN_RECORD, "+") : loc_meno = InStr(1, EPLAN_RECORD, "-") : loc_punto = InStr(1, EPLAN_RECORD, ".")
            Dim var_EPLAN_RECORD_ORIGINALE As String = Nothing : Dim Quadro_Risulztante As String = Nothing : Dim Cavo_Risulztante As String = Nothing : Dim var_TIPO_CAVO As String = Nothing : Dim var_EPLAN_RECORD_MOD As String = Nothing
            var_EPLAN_RECORD_ORIGINALE = EPLAN_RECORD
            ' Example: "=A1+QA001-X1:5" has ':' at 13, so the connection is "5" and the record
            ' becomes "=A1+QA001-X1".
            If loc_doppio_punto > 0 Then var_TIPO_CAVO = EPLAN_RECORD.Substring(loc_doppio_punto, (Len(EPLAN_RECORD) - loc_doppio_punto)) : EPLAN_RECORD = EPLAN_RECORD.Substring(0, loc_doppio_punto - 1)
            ' When '-' is the last character of the original record, a space is appended, so the
            ' strip comes out as "- ".
            If var_EPLAN_RECORD_ORIGINALE <> Nothing Then If loc_meno = Len(var_EPLAN_RECORD_ORIGINALE) Then EPLAN_RECORD = EPLAN_RECORD & " "
            ' Gap 5, no dot: "=A1+QA001-X1" gives cabinet "=A1+QA001" and strip "-X1", the text
            ' from '-' to the end of the shortened record.
            If (loc_meno - 1 - loc_piu = 5 And loc_punto = 0) Then Quadro_Risulztante = EPLAN_RECORD.Substring(0, loc_meno - 1) : Cavo_Risulztante = EPLAN_RECORD.Substring(loc_meno - 1, (Len(EPLAN_RECORD) - loc_meno + 1)) : var_EPLAN_RECORD_MOD = var_EPLAN_RECORD_ORIGINALE
            If (loc_meno - 1 - loc_piu = 4 And loc_punto = 0) Then Quadro_Risulztante = EPLAN_RECORD.Substring(0, loc_meno - 1) : Cavo_Risulztante = EPLAN_RECORD.Substring(loc_meno - 1, (Len(EPLAN_RECORD) - loc_meno + 1)) : var_EPLAN_RECORD_MOD = var_EPLAN_RECORD_ORIGINALE
            ' Gap over 5 without a dot, or with a dot after '-': the cabinet is "=" plus
            ' everything after '+', and the strip is empty.
            If (loc_meno - 1 - loc_piu > 5 And loc_punto = 0) Then Quadro_Risulztante = "=" & EPLAN_RECORD.Substring(loc_piu, (Len(EPLAN_RECORD) - loc_piu)) : Cavo_Risulztante = "" : var_EPLAN_RECORD_MOD = var_EPLAN_RECORD_ORIGINALE
            If (loc_meno - 1 - loc_piu > 5 And loc_punto <> 0 And loc_punto > loc_meno) Then Quadro_Risulztante = "=" & EPLAN_RECORD.Substring(loc_piu, (Len(EPLAN_RECORD) - loc_piu)) : Cavo_Risulztante = "" : var_EPLAN_RECORD_MOD = var_EPLAN_RECORD_ORIGINALE
            ' Dot between '+' and '-': "=A1+QA.0012-X1" gives cabinet "=A1+QA" and strip
            ' "-0012-X1", which is "-" plus everything after the dot.
            If (loc_meno - 1 - loc_piu > 5 And loc_punto > loc_piu And loc_punto < loc_meno) Then Quadro_Risulztante = EPLAN_RECORD.Substring(0, (loc_punto - 1)) : Cavo_Risulztante = "-" & EPLAN_RECORD.Substring(loc_punto, (Len(EPLAN_RECORD) - loc_punto)) : var_EPLAN_RECORD_MOD = var_EPLAN_RECORD_ORIGINALE
            If loc_meno - 1 - loc_piu < 4 Then
                ' Only the exact record "=+" gives an empty cabinet. Every other record with a
                ' short gap, a missing '-', or '-' before '+' is marked "** ERROR **".
                ' Elaborazione_DatiCAVO flags that marker in the connection note.
                If var_EPLAN_RECORD_ORIGINALE = "=+" Then Quadro_Risulztante = "" Else Quadro_Risulztante = "** ERROR **"
                Cavo_Risulztante = "" : var_EPLAN_RECORD_MOD = var_EPLAN_RECORD_ORIGINALE
            End If
            ' Example result: "=A1+QA001|-X1|5|=A1+QA001-X1:5". The fourth part is the untouched
            ' input, and it reaches the logs and the memo.
            Return Quadro_Risulztante & "|" & Cavo_Risulztante & "|" & var_TIPO_CAVO & "|" & var_EPLAN_RECORD_MOD
        Catch ex As Exception
            Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the single character after the first "-W" in the cable name, e.g. "=A1+QA001-W1"
    ''' gives "1". A name without "-W" gives Nothing. When "-W" ends the name, Substring throws and
    ''' the catch returns -1 after the message box.
    ''' </summary>
    Public Function Scansione_LivelloENERGETICO_Cavo(ByVal EPLAN_CAVO As String)
        Try
            Dim pos_W As Integer = -1
            pos_W = InStr(1, EPLAN_CAVO, "-W")
            Dim Risulztante_CAVO As String = Nothing
            ' pos_W is the 1-based position of '-', so pos_W is the 0-based index of 'W' and pos_W
            ' + 1 is the character after it.
            If pos_W <> 0 Then Risulztante_CAVO = EPLAN_CAVO.Substring(pos_W + 1, 1)
            Return Risulztante_CAVO
        Catch ex As Exception
            Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' DATI_CAVO holds one cable as a 101 x 10 array, rows 0 to 100 and columns 0 to 9. Rows with
    ''' an empty column 0 are skipped. Column 0 is the cable and 1 the reference cabinet. Columns 2,
    ''' 3 and 4 are the from cabinet, strip and connection, and 6, 7 and 8 are the same for the to
    ''' side. Columns 5 and 9 reach only the log, the note and the memo. File numbers 2 and 3 must
    ''' already be open for Print. The steps below write into the array that was passed in, and the end empties it (ByRef).
    ''' </summary>
    Public Sub Elaborazione_DatiCAVO(ByRef DATI_CAVO)
        Try
            'primo ciclo per cercare la presenza di quadri con SAME - FROM_MORS - TO_MORS
            Dim LETTO_TEMP_PARTENZA_RigaUno As String = Nothing : Dim Flag_CAMBIO_QR As Boolean = False
            ' First pass: logs each filled row until a row is found whose from or to cabinet
            ' equals the reference cabinet in column 1. Only then are the sides normalised.
            For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                If DATI_CAVO(KKK, 0) <> "" Then
                    LETTO_TEMP_PARTENZA_RigaUno = vbTab & "VERIFICA PRESENZA QUADRO DI RIFERIMENTO " & vbCrLf & vbTab & "--------------------------------------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "--------------------------------------------------------------------------" & vbCrLf
                    Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))

                    ' Example: for cable "=A1+QA001-W1", a row from "=A1+QB01" to "=A1+QA001"
                    ' matches on the to side and sets the flag.
                    If DATI_CAVO(KKK, 2) = DATI_CAVO(KKK, 1) Then Flag_CAMBIO_QR = True : Exit For
                    If DATI_CAVO(KKK, 6) = DATI_CAVO(KKK, 1) Then Flag_CAMBIO_QR = True : Exit For
                End If
            Next KKK

            If Flag_CAMBIO_QR = True Then
                For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                    ' Every row whose from cabinet differs from the reference gets its four from
                    ' columns and four to columns exchanged, so the reference cabinet ends up on
                    ' the from side. Unused rows hold Nothing in both columns, compare equal, and
                    ' are left alone.
                    If DATI_CAVO(KKK, 2) <> DATI_CAVO(KKK, 1) Then 'se il QR non è medesimo
                        ' The to side is copied out first because the next line overwrites it with
                        ' the from side.
                        Dim var_LETTO_TEMP_PARTENZA_1 As String = DATI_CAVO(KKK, 6) : Dim var_LETTO_TEMP_PARTENZA_2 As String = DATI_CAVO(KKK, 7) : Dim var_LETTO_TEMP_PARTENZA_3 As String = DATI_CAVO(KKK, 8) : Dim var_LETTO_TEMP_PARTENZA_4 As String = DATI_CAVO(KKK, 9)
                        DATI_CAVO(KKK, 6) = DATI_CAVO(KKK, 2) : DATI_CAVO(KKK, 7) = DATI_CAVO(KKK, 3) : DATI_CAVO(KKK, 8) = DATI_CAVO(KKK, 4) : DATI_CAVO(KKK, 9) = DATI_CAVO(KKK, 5)
                        DATI_CAVO(KKK, 2) = var_LETTO_TEMP_PARTENZA_1 : DATI_CAVO(KKK, 3) = var_LETTO_TEMP_PARTENZA_2 : DATI_CAVO(KKK, 4) = var_LETTO_TEMP_PARTENZA_3 : DATI_CAVO(KKK, 5) = var_LETTO_TEMP_PARTENZA_4

                        LETTO_TEMP_PARTENZA_RigaUno = vbTab & "RIBALTAMENTO PARTENZA SU ARRIVO" & vbCrLf & vbTab & "-----------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & DATI_CAVO(KKK, 5) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "-----------------------------------------------" & vbCrLf
                        Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    End If
                Next KKK
            End If

            'primo ciclo per cercare la presenza morsettiere diverse
            Dim LETTO_TEMP_MORS As String = Nothing : Dim Flag_CAMBIO_MORS As Boolean = False
            ' From-side strip check: compares column 3 of each filled row with the last non-empty
            ' strip seen. Empty strips are ignored, and the first difference sets the flag.
            For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                If DATI_CAVO(KKK, 0) <> "" Then
                    LETTO_TEMP_PARTENZA_RigaUno = vbTab & "VERIFICA PRESENZA DI MORSETTIERE DIVERSE TRA TUTTE LE RIGHE DELLA PARTENZA" & vbCrLf & vbTab & "--------------------------------------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "--------------------------------------------------------------------------" & vbCrLf
                    Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    If LETTO_TEMP_MORS <> Nothing And DATI_CAVO(KKK, 3) <> "" Then 'se la variabile è iniziata allora confrontala col contenuto della cella sucessiva
                        ' Example: rows with strips "-X1" and "-X2" set the flag at the second
                        ' row.
                        If DATI_CAVO(KKK, 3) <> LETTO_TEMP_MORS Then Flag_CAMBIO_MORS = True : Exit For 'una sola riga diversa basta per settare il FLAG e uscire dal ciclo FOR
                    End If
                    If DATI_CAVO(KKK, 3) <> "" Then LETTO_TEMP_MORS = DATI_CAVO(KKK, 3) 'allora il dato deve essere inserito nella variabile per il confronto con la prossima cella
                End If
            Next KKK

            ' When strips differ, the strip is moved into the connection of every filled row, e.g.
            ' "-X1" and "5" become "-X1:5" with an empty strip. The cable row then gets an empty
            ' from strip.
            If Flag_CAMBIO_MORS = True Then 'se ci sono più morsettiere allora inizializzo il CICLO per il caricamento
                For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                    If DATI_CAVO(KKK, 0) <> "" Then
                        DATI_CAVO(KKK, 4) = (DATI_CAVO(KKK, 3) & ":" & DATI_CAVO(KKK, 4)) 'creo il campo connessione unendo le variabili su DATI_CAVO(KKK, 3) e DATI_CAVO(KKK, 4)
                        DATI_CAVO(KKK, 3) = "" 'pulisco la cella DATI_CAVO(KKK, 3) perchè ho scritto il suo contenuto nella cella DATI_CAVO(KKK, 4)
                        LETTO_TEMP_PARTENZA_RigaUno = vbTab & "SPOSTAMENTO MORSETTIERE DI PARTENZA SU MORSETTO" & vbCrLf & vbTab & "-----------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "-----------------------------------------------" & vbCrLf
                        Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    End If
                Next KKK
            End If

            ' The same strip check, run on the to side with column 7.
            Dim LETTO_MST_MORS As String = Nothing : Dim Flag_CAMBIO_MST As Boolean = False
            For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                If DATI_CAVO(KKK, 0) <> "" Then
                    LETTO_TEMP_PARTENZA_RigaUno = vbTab & "VERIFICA PRESENZA DI MORSETTIERE DIVERSE TRA TUTTE LE RIGHE DELL'ARRIVO" & vbCrLf & vbTab & "-----------------------------------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "-----------------------------------------------------------------------" & vbCrLf
                    Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    If LETTO_MST_MORS <> Nothing And DATI_CAVO(KKK, 7) <> "" Then 'se la variabile è iniziata allora confrontala col contenuto della cella sucessiva
                        If DATI_CAVO(KKK, 7) <> LETTO_MST_MORS Then Flag_CAMBIO_MST = True : Exit For 'una sola riga diversa basta per settare il FLAG e uscire dal ciclo FOR
                    End If
                    If DATI_CAVO(KKK, 7) <> "" Then LETTO_MST_MORS = DATI_CAVO(KKK, 7) 'allora il dato deve essere inserito nella variabile per il confronto con la prossima cella
                End If
            Next KKK

            If Flag_CAMBIO_MST = True Then 'se ci sono più morsettiere allora inizializzo il CICLO per il caricamento
                For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                    If DATI_CAVO(KKK, 0) <> "" Then
                        ' Example: to strip "-X2" and connection "5" become "-X2:5", and column 7
                        ' is cleared.
                        DATI_CAVO(KKK, 8) = (DATI_CAVO(KKK, 7) & ":" & DATI_CAVO(KKK, 8))
                        DATI_CAVO(KKK, 7) = ""
                        LETTO_TEMP_PARTENZA_RigaUno = vbTab & "SPOSTAMENTO MORSETTIERE DI ARRIVO SU MORSETTO" & vbCrLf & vbTab & "---------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "---------------------------------------------" & vbCrLf
                        Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    End If
                Next KKK
            End If


            'primo ciclo per cercare la presenza di quadri diversi
            Dim LETTO_TEMP_PARTENZA As String = Nothing : Dim LETTO_TEMP_PARTENZA_Flag As Boolean = False
            ' From-cabinet check: the same "last non-empty value" comparison, on column 2.
            For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                If DATI_CAVO(KKK, 0) <> "" Then
                    LETTO_TEMP_PARTENZA_RigaUno = vbTab & "VERIFICA PRESENZA DI QUADRI DIVERSI TRA TUTTE LE RIGHE DELLLA PARTENZA" & vbCrLf & vbTab & "-----------------------------------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "-----------------------------------------------------------------------" & vbCrLf
                    Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    If LETTO_TEMP_PARTENZA <> Nothing And DATI_CAVO(KKK, 2) <> "" Then 'se la variabile è iniziata allora confrontala col contenuto della cella sucessiva
                        If DATI_CAVO(KKK, 2) <> LETTO_TEMP_PARTENZA Then LETTO_TEMP_PARTENZA_Flag = True : Exit For 'una sola riga diversa basta per settare il FLAG e uscire dal ciclo FOR
                    End If
                    If DATI_CAVO(KKK, 2) <> "" Then LETTO_TEMP_PARTENZA = DATI_CAVO(KKK, 2) 'allora il dato deve essere inserito nella variabile per il confronto con la prossima cella
                End If
            Next KKK

            If LETTO_TEMP_PARTENZA_Flag = True Then 'se ci sono più quadri allora inizializzo il CICLO per il caricamento
                For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                    If DATI_CAVO(KKK, 0) <> "" Then
                        ' Keeps the whole path in the connection. If the strip step already ran,
                        ' column 3 is empty, so "=A1+QA001", "" and "-X1:5" give
                        ' "=A1+QA001::-X1:5".
                        DATI_CAVO(KKK, 4) = DATI_CAVO(KKK, 2) & ":" & DATI_CAVO(KKK, 3) & ":" & DATI_CAVO(KKK, 4)
                        ' The "** VERIFY **" marker is what the CheckBox5 notes look for,
                        ' alongside "** ERROR **".
                        DATI_CAVO(KKK, 2) = "** VERIFY **"
                        LETTO_TEMP_PARTENZA_RigaUno = vbTab & "SPOSTAMENTO QUADRI DI ARRIVO SU MORSETTO" & vbCrLf & vbTab & "---------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "---------------------------------------------" & vbCrLf
                        Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    End If
                Next KKK
            End If

            Dim LETTO_TEMP_ARRIVO_MORS As String = Nothing : Dim Flag_CAMBIO_ARRIVO_MORS As Boolean = False
            ' To-cabinet check on column 6. When cabinets differ, cabinet, strip and connection
            ' are joined into column 8, as on the from side.
            For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                If DATI_CAVO(KKK, 0) <> "" Then
                    LETTO_TEMP_PARTENZA_RigaUno = vbTab & "VERIFICA PRESENZA DI QUADRI DIVERSI TRA TUTTE LE RIGHE DELL'ARRIVO" & vbCrLf & vbTab & "-----------------------------------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "-----------------------------------------------------------------------" & vbCrLf
                    Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    If LETTO_TEMP_ARRIVO_MORS <> Nothing And DATI_CAVO(KKK, 6) <> "" Then 'se la variabile è iniziata allora confrontala col contenuto della cella sucessiva
                        If DATI_CAVO(KKK, 6) <> LETTO_TEMP_ARRIVO_MORS Then Flag_CAMBIO_ARRIVO_MORS = True : Exit For 'una sola riga diversa basta per settare il FLAG e uscire dal ciclo FOR
                    End If
                    If DATI_CAVO(KKK, 6) <> "" Then LETTO_TEMP_ARRIVO_MORS = DATI_CAVO(KKK, 6) 'allora il dato deve essere inserito nella variabile per il confronto con la prossima cella
                End If
            Next KKK

            If Flag_CAMBIO_ARRIVO_MORS = True Then 'se ci sono più quadri allora inizializzo il CICLO per il caricamento
                For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                    If DATI_CAVO(KKK, 0) <> "" Then
                        DATI_CAVO(KKK, 8) = (DATI_CAVO(KKK, 6) & ":" & DATI_CAVO(KKK, 7) & ":" & DATI_CAVO(KKK, 8))
                        DATI_CAVO(KKK, 6) = "** VERIFY **"
                        LETTO_TEMP_PARTENZA_RigaUno = vbTab & "SPOSTAMENTO QUADRI DI ARRIVO SU MORSETTO" & vbCrLf & vbTab & "---------------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 0) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 1) & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 2) & vbCrLf & vbTab & DATI_CAVO(KKK, 3) & vbCrLf & vbTab & DATI_CAVO(KKK, 4) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & vbCrLf & vbTab & "----------------------------------------" & vbCrLf & vbTab & DATI_CAVO(KKK, 6) & vbCrLf & vbTab & DATI_CAVO(KKK, 7) & vbCrLf & vbTab & DATI_CAVO(KKK, 8) & vbCrLf & vbTab & "(" & DATI_CAVO(KKK, 9) & ")" & vbCrLf & vbTab & "---------------------------------------------" & vbCrLf
                        Print(2, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                    End If
                Next KKK
            End If

            '---------------------------------------------------------------------------
            'Carico il CAVO
            '---------------------------------------------------------------------------
            Dim connString_Travel As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            Application.DoEvents()
            ' Existence is checked on row 0's cable name only, by an exact match on the whole
            ' name.
            Dim varSQL As String = " SELECT * FROM TABELLA_CAVI WHERE CAVO = ?" : Dim ADO_Connection As New OleDbConnection(connString_Travel)
            ADO_Connection.Open() : Dim ADO_Data_Combo_1 As New DataSet : ADO_Data_Combo_1.AcceptChanges()
            Dim ADO_Adapter As New OleDbDataAdapter(varSQL, ADO_Connection)
            ' Concatenating "" turns a Nothing cell into an empty string for the parameter.
            ADO_Adapter.SelectCommand.Parameters.AddWithValue("?", DATI_CAVO(0, 0) & "")
            Dim ADO_Builder As New OleDbCommandBuilder(ADO_Adapter)
            ADO_Adapter.Fill(ADO_Data_Combo_1, "TABELLA_CAVI") : ADO_Connection.Close()
            ' The test is true when at least one row has that exact cable name. The cable is then
            ' neither inserted nor counted, but it is still written to the import log below.
            If ADO_Data_Combo_1.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                'sul database esiste il cavo
                MsgBox(("Existing cable '" & DATI_CAVO(0, 0) & "' in the current project ..."), MsgBoxStyle.Critical)
            Else
                'sul database non esiste il cavo
                Dim connString_Travel_INSERIMENTO As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
                Dim varSQL_INSERIMENTO As String = Nothing
                ' Only eight values are parameters. The code, section, type, wire code, diameter,
                ' lengths and note get fixed text.
                varSQL_INSERIMENTO = "INSERT INTO TABELLA_CAVI ( REVISIONE_CAVO, CAVO, CODICE_CAVO, SEZIONE_CAVO, TIPO_CAVO, DIAMETRO_CAVO, CODICE_FILO, QUADRO_RIFERIMENTO, DA_QUADRO, DA_MORSETTIERA, A_QUADRO, A_MORSETTIERA, LIVELLO_CAVO, LUNGHEZZA_INIZIALE, LUNGHEZZA_FINALE, LUNGHEZZA_TOTALE, NOTE_CAVO ) VALUES ( ?, ?, 'C.EPLAN', '.....', '.....', '0', '.....', ?, ?, ?, ?, ?, ?, '0', '0', '0', '** Eplan **' )" : Dim ADO_Connection_INSERIMENTO As New OleDbConnection(connString_Travel_INSERIMENTO)
                ADO_Connection_INSERIMENTO.Open() : Dim ADO_Command As New OleDbCommand(varSQL_INSERIMENTO, ADO_Connection_INSERIMENTO)
                ' OleDb binds "?" placeholders by position, so these AddWithValue calls must stay
                ' in the same order as the column list.
                ADO_Command.Parameters.AddWithValue("?", My.Settings.REV_tc & "")
                ADO_Command.Parameters.AddWithValue("?", DATI_CAVO(0, 0) & "")
                ' The cable row takes its values from row 0 only: the reference cabinet, from
                ' cabinet and strip (columns 2 and 3), and to cabinet and strip (columns 6 and 7).
                ' After the merges above, any of these may be "", "** VERIFY **" or "** ERROR **".
                ADO_Command.Parameters.AddWithValue("?", DATI_CAVO(0, 1) & "")
                ADO_Command.Parameters.AddWithValue("?", DATI_CAVO(0, 2) & "")
                ADO_Command.Parameters.AddWithValue("?", DATI_CAVO(0, 3) & "")
                ADO_Command.Parameters.AddWithValue("?", DATI_CAVO(0, 6) & "")
                ADO_Command.Parameters.AddWithValue("?", DATI_CAVO(0, 7) & "")
                ADO_Command.Parameters.AddWithValue("?", Scansione_LivelloENERGETICO_Cavo(DATI_CAVO(0, 0)) & "")
                ADO_Command.ExecuteNonQuery() : ADO_Connection_INSERIMENTO.Close() : Dim Contatore_TI As Integer = 1
                ' Counted only after a successful insert, so numero_CAVI in Button2's message
                ' excludes refused cables.
                numero_CAVI = numero_CAVI + 1
                ' One interconnection per filled row. Its from and to connections are columns 4
                ' and 8, which may hold the merged cabinet:strip:connection text.
                For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                    If DATI_CAVO(KKK, 0) <> "" Then
                        '---------------------------------------------------------------------------
                        'Tabella interconnessioni
                        '---------------------------------------------------------------------------
                        Dim var_Partenza_Arrivo As String = Nothing : Dim var_FROM_EPLAN_ELEMENT As String = Nothing
                        ' With CheckBox5 unchecked, the note and memo stay Nothing and are stored
                        ' as "".
                        If CheckBox5.Checked = True Then 'DI CONTROLLO
                            ' A marked from cabinet adds "Err:(original from text) " to the note.
                            ' A marked to cabinet appends the same with the original to text.
                            If DATI_CAVO(KKK, 2) = "** ERROR **" Or DATI_CAVO(KKK, 2) = "** VERIFY **" Then var_Partenza_Arrivo = "Err:" & "(" & var_FROM_EPLAN_ELEMENT & DATI_CAVO(KKK, 5) & ") "
                            If DATI_CAVO(KKK, 6) = "** ERROR **" Or DATI_CAVO(KKK, 6) = "** VERIFY **" Then var_Partenza_Arrivo = var_Partenza_Arrivo & "Err:(" & DATI_CAVO(KKK, 9) & ") "
                            ' The memo keeps both original EPLAN terminal texts, e.g. "Eplan FROM:
                            ' (=A1+QA001-X1:5) - Eplan TO: (=A1+QB01-X2:5)".
                            var_FROM_EPLAN_ELEMENT = "Eplan FROM: (" & var_FROM_EPLAN_ELEMENT & DATI_CAVO(KKK, 5) & ") - Eplan TO: (" & var_FROM_EPLAN_ELEMENT & DATI_CAVO(KKK, 9) & ")" 'DI CONTROLLO
                        End If
                        ' Notes over 50 characters are cut to the first 45 plus ".....", which
                        ' gives exactly 50.
                        If Len(var_Partenza_Arrivo) > 50 Then
                            var_Partenza_Arrivo = Mid(var_Partenza_Arrivo, 1, 45) & "....."
                        End If
                        varSQL_INSERIMENTO = "INSERT INTO TABELLA_INTERCONNESSIONI ( REVISIONE_CONNESSIONE, CAVO, PARTENZA_CONNESSIONE, ARRIVO_CONNESSIONE, NOTE_CONNESSIONE, MEMO_CONNESSIONE ) VALUES ( ?, ?, ?, ?, ?, ? )"
                        ' Each row opens and closes its own connection, using the same connection
                        ' string as the cable insert.
                        ADO_Connection_INSERIMENTO = New OleDbConnection(connString_Travel_INSERIMENTO) : ADO_Connection_INSERIMENTO.Open() : Dim ADO_Command_2 As New OleDbCommand(varSQL_INSERIMENTO, ADO_Connection_INSERIMENTO)
                        ADO_Command_2.Parameters.AddWithValue("?", My.Settings.REV_ti & "")
                        ADO_Command_2.Parameters.AddWithValue("?", DATI_CAVO(KKK, 0) & "")
                        ADO_Command_2.Parameters.AddWithValue("?", DATI_CAVO(KKK, 4) & "")
                        ADO_Command_2.Parameters.AddWithValue("?", DATI_CAVO(KKK, 8) & "")
                        ADO_Command_2.Parameters.AddWithValue("?", var_Partenza_Arrivo & "")
                        ADO_Command_2.Parameters.AddWithValue("?", var_FROM_EPLAN_ELEMENT & "")
                        ADO_Command_2.ExecuteNonQuery() : ADO_Connection_INSERIMENTO.Close() : Contatore_TI = Contatore_TI + 1
                    End If
                Next KKK
            End If
            '---------------------------------------------------------------------------

            For KKK As Integer = 0 To 100 'leggo da tutte le righe del cavo
                ' Writes one "|"-separated line per filled row to the import log, shown afterwards
                ' in TextBox3, and a blank line after each cable.
                If DATI_CAVO(KKK, 0) <> Nothing Then
                    LETTO_TEMP_PARTENZA_RigaUno = DATI_CAVO(KKK, 0) & vbTab & "|" & DATI_CAVO(KKK, 1) & "|" & vbTab & DATI_CAVO(KKK, 2) & "|" & vbTab & DATI_CAVO(KKK, 3) & "|" & vbTab & DATI_CAVO(KKK, 4) & "|" & vbTab & "(" & DATI_CAVO(KKK, 5) & ")" & "|" & vbTab & DATI_CAVO(KKK, 6) & "|" & vbTab & DATI_CAVO(KKK, 7) & "|" & vbTab & DATI_CAVO(KKK, 8) & "|" & vbTab & "(" & DATI_CAVO(KKK, 9) & ")"
                    Print(3, (LETTO_TEMP_PARTENZA_RigaUno & vbCrLf))
                End If
            Next KKK
            Print(3, (vbCrLf))
            ' Button2 reuses the same array from row 0. Without this reset, rows left over from a
            ' longer previous cable would keep their column 0 and be processed again with the next
            ' cable.
            ReDim DATI_CAVO(100, 9) 'si svuota la tabella dei dati
        Catch ex As Exception
            ' An error here is handled inside this method, so Button2's loop goes on with the next
            ' line of the file.
            Me.Cursor = Cursors.Default : Clipboard.Clear() : Dim st As New StackFrame() : Dim sf As System.Reflection.MethodBase = st.GetMethod() : Dim messaggio_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & sf.Name & ")" : Clipboard.SetText(messaggio_errore) : MsgBox(messaggio_errore, MsgBoxStyle.Critical, "DalroZo error information ...") : RegistrazioneEVENTO("Error: " & messaggio_errore)
        End Try
    End Sub

End Class
