' Exports the cable work-progress data as three semicolon-separated CSV files for a web server,
' and writes a plant unit reference into the cable table. The export handler writes the 'TC' file
' from the rows shown in C1TrueDBGrid1. It then re-reads TABELLA_CAVI from the project's Access
' database and, cable by cable, writes the 'TI' file (wires paired with interconnections through
' the shared BGA_TMP_0 list) and the 'TP' file (the routes each cable fills). Every file goes
' through VB file number 1, so all open files are closed before each new one is opened. The plant
' unit handler updates the database first, then rebuilds the grid through Load_DataBASE and
' Aggiorna_Dati_Griglia.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports C1.Win
Imports C1.C1Excel
Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the TC, TI and TP files in that fixed order inside one Try, so an exception partway
    ''' through leaves the earlier files complete and stops the later ones from being written.
    ''' </summary>
    Private Sub ExportDataForWEBToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportDataForWEBToolStripMenuItem.Click
        ' Declared outside the Try so the Catch can close it; inside the per-cable loops it is
        ' reassigned to each new connection.
        Dim _BGA_PRJ_Conn As OleDbConnection = Nothing
        Try
            Dim I As Integer
            Dim ROW_COUNT As Integer
            Dim ROW_NUMBER As Integer
            Dim RESULT_STRING As String
            Dim _BGA_PRJ_strConn As String
            Dim QRY_STRING As String
            Dim DS_CAVI As DataSet

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Index of the last grid row, so it is -1 when the grid is empty, and that value skips
            ' the whole TC block.
            ROW_COUNT = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            I = 0
            ROW_NUMBER = 1

            ' Only an initial value; each loop pass overwrites it with a complete record.
            RESULT_STRING = ";"

            ' FileClose with no argument closes every file opened with FileOpen, so file number 1
            ' is free to reuse.
            FileClose()

            RibbonProgressBar1.Visible = True
            RibbonProgressBar1.Maximum = ROW_COUNT
            RibbonProgressBar1.Minimum = 0
            RibbonProgressBar1.Value = 0
            Me.Refresh()

            ' Only the TC file depends on the grid having rows; the TI and TP files below are
            ' written even when this block is skipped.
            If ROW_COUNT <> -1 Then
                ' OpenMode.Output creates the file or overwrites an existing one, in the project
                ' folder, named after the project plus the "(WorkProgress 'TC'-Data WEB
                ' Server).csv" suffix.
                FileOpen(1, My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (WorkProgress 'TC'-Data WEB Server).csv", OpenMode.Output, , , -1)

                ' Reads the grid rather than the table, so the TC file follows the grid's current
                ' rows and order.
                Do While I <= ROW_COUNT
                    Dim CONNESSIONE_PARTENZA As String = "0"
                    ' Flags are written as "1" or "0"; CAVO_POSATO feeds the thirteenth value and
                    ' CAVO_CANCELLATO the fourteenth of each record.
                    If C1TrueDBGrid1.Item(I, "CAVO_POSATO") = True Then CONNESSIONE_PARTENZA = "1"

                    Dim CONNESSIONE_ARRIVO As String = "0"
                    If C1TrueDBGrid1.Item(I, "CAVO_CANCELLATO") = True Then CONNESSIONE_ARRIVO = "1"

                    Dim PARTENZA_CONNESSO As String = "0"
                    ' ToString gives the cell's text, such as "True" or "False", which VB converts
                    ' back to Boolean for the If; "True" yields "1".
                    If C1TrueDBGrid1.Item(I, "PARTENZA_CONNESSO").ToString Then PARTENZA_CONNESSO = "1"

                    Dim ARRIVO_CONNESSO As String = "0"
                    If C1TrueDBGrid1.Item(I, "ARRIVO_CONNESSO").ToString Then ARRIVO_CONNESSO = "1"

                    Dim CAVO_APPROVATO As String = "0"
                    If C1TrueDBGrid1.Item(I, "WP_CAVO_APPROVATO").ToString Then CAVO_APPROVATO = "1"

                    Dim CAVO_RIFIUTATO As String = "0"
                    If C1TrueDBGrid1.Item(I, "WP_CAVO_RIFIUTATO").ToString Then CAVO_RIFIUTATO = "1"

                    Dim DATA_AGGIORNAMENTO_SUPERVISORE As Date
                    DATA_AGGIORNAMENTO_SUPERVISORE = Nothing
                    ' An empty date cell is written as the placeholder "0000-00-00", so the date
                    ' fields are never blank.
                    Dim WP_DATA_AGGIORNAMENTO_SUPERVISORE As String = "0000-00-00"
                    If C1TrueDBGrid1.Item(I, "WP_DATA_AGGIORNAMENTO_SUPERVISORE").ToString <> "" Then
                        ' The cell text is converted to Date by implicit conversion, which follows
                        ' the current culture, then written in yyyy-MM-dd form.
                        DATA_AGGIORNAMENTO_SUPERVISORE = C1TrueDBGrid1.Item(I, "WP_DATA_AGGIORNAMENTO_SUPERVISORE").ToString
                        WP_DATA_AGGIORNAMENTO_SUPERVISORE = DATA_AGGIORNAMENTO_SUPERVISORE.ToString("yyyy-MM-dd")
                    End If

                    Dim DATA_AGGIORNAMENTO_INSTALLATORE As Date
                    DATA_AGGIORNAMENTO_INSTALLATORE = Nothing
                    Dim WP_DATA_AGGIORNAMENTO_INSTALLATORE As String = "0000-00-00"
                    If C1TrueDBGrid1.Item(I, "WP_DATA_AGGIORNAMENTO_INSTALLATORE").ToString <> "" Then
                        DATA_AGGIORNAMENTO_INSTALLATORE = C1TrueDBGrid1.Item(I, "WP_DATA_AGGIORNAMENTO_INSTALLATORE").ToString
                        WP_DATA_AGGIORNAMENTO_INSTALLATORE = DATA_AGGIORNAMENTO_INSTALLATORE.ToString("yyyy-MM-dd")
                    End If

                    ' Each record begins with ";", so its first field is empty, followed by 28
                    ' values in a fixed order. Values are joined as they are, without quoting.
                    RESULT_STRING = ";" & C1TrueDBGrid1.Item(I, "REVISIONE_CAVO").ToString & ";" & C1TrueDBGrid1.Item(I, "CAVO").ToString & ";" & C1TrueDBGrid1.Item(I, "CODICE_CAVO").ToString & ";" & C1TrueDBGrid1.Item(I, "SEZIONE_CAVO").ToString & ";" & C1TrueDBGrid1.Item(I, "TIPO_CAVO").ToString & ";" _
                                         & C1TrueDBGrid1.Item(I, "DA_QUADRO").ToString & ";" & C1TrueDBGrid1.Item(I, "DA_MORSETTIERA").ToString & ";" & C1TrueDBGrid1.Item(I, "A_QUADRO").ToString & ";" & C1TrueDBGrid1.Item(I, "A_MORSETTIERA").ToString & ";" & C1TrueDBGrid1.Item(I, "LIVELLO_CAVO").ToString & ";" & C1TrueDBGrid1.Item(I, "LUNGHEZZA_TOTALE").ToString & ";" & C1TrueDBGrid1.Item(I, "BOBINA").ToString & ";" _
                                         & CONNESSIONE_PARTENZA & ";" & CONNESSIONE_ARRIVO & ";" & C1TrueDBGrid1.Item(I, "LUNGHEZZA_POSATA").ToString & ";" & PARTENZA_CONNESSO & ";" & ARRIVO_CONNESSO & ";" & C1TrueDBGrid1.Item(I, "WP_AREA_IMPIANTO").ToString & ";" & CAVO_APPROVATO & ";" & C1TrueDBGrid1.Item(I, "WP_CAVO_NOTE_APPROVAZIONE").ToString & ";" _
                                         & CAVO_RIFIUTATO & ";" & C1TrueDBGrid1.Item(I, "WP_CAVO_RIFIUTATO_NOTE_SUPERVISORE").ToString & ";" & C1TrueDBGrid1.Item(I, "WP_CAVO_RIFIUTATO_NOTE_INSTALLATORE").ToString & ";" & C1TrueDBGrid1.Item(I, "WP_CAVO_RIFIUTATO_NOTE_STORICO").ToString & ";" & WP_DATA_AGGIORNAMENTO_SUPERVISORE & ";" & C1TrueDBGrid1.Item(I, "WP_UTENTE_SUPERVISORE").ToString & ";" _
                                         & WP_DATA_AGGIORNAMENTO_INSTALLATORE & ";" & C1TrueDBGrid1.Item(I, "WP_UTENTE_INSTALLATORE").ToString & vbCrLf

                    ROW_NUMBER = ROW_NUMBER + 1

                    ' Print adds no line ending of its own; the vbCrLf at the end of RESULT_STRING
                    ' closes each record.
                    Print(1, RESULT_STRING)

                    RibbonProgressBar1.Value = I
                    RibbonButton1.Text = "Row:" & I & "/" & ROW_COUNT
                    ' DoEvents lets the form repaint the progress bar and the "Row:I/ROW_COUNT"
                    ' label while the loop runs.
                    System.Windows.Forms.Application.DoEvents()

                    I = I + 1
                Loop

                MsgBox("Export to WorkProgress 'TC'-Data WEB Server .CSV Format" & vbCrLf & "Successfully completed ...", MsgBoxStyle.Information)

                ' Closes the TC file; in the empty-grid case this line is skipped, and FileClose
                ' at the next file handles any open file.
                FileClose()
            End If

            ' ACE OLEDB 12.0 connection string built from the project folder, database file name
            ' and database password kept in My.Settings.
            _BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & _
                 ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            _BGA_PRJ_Conn = New OleDbConnection(_BGA_PRJ_strConn)
            _BGA_PRJ_Conn.Open()

            ' The full cable table, sorted by CAVO, drives the TI and TP files independently of
            ' whatever the grid shows.
            QRY_STRING = "SELECT * FROM TABELLA_CAVI ORDER BY TABELLA_CAVI.CAVO"

            DS_CAVI = New DataSet
            Dim DBAdapt_CAVI_0 As New OleDbDataAdapter(QRY_STRING, _BGA_PRJ_Conn)
            ' Fill loads every row into the named table, after which the connection is closed and
            ' only the in-memory copy is used.
            DBAdapt_CAVI_0.Fill(DS_CAVI, "TABELLA_CAVI")
            _BGA_PRJ_Conn.Close()

            FileClose()

            ' Reopens file number 1 as the TI file, again overwriting any previous copy.
            FileOpen(1, My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (WorkProgress 'TI'-Data WEB Server).csv", OpenMode.Output, , , -1)
            ROW_NUMBER = 1

            ' Sets the progress range only when the table has rows, so Maximum is never set to -1.
            If DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                RibbonProgressBar1.Maximum = DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1
                RibbonProgressBar1.Minimum = 0
                RibbonProgressBar1.Value = 0
            End If

            If DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                ' One pass per cable, each running two parameterized queries on its own
                ' connection.
                For I = 0 To DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1
                    RibbonProgressBar1.Value = I
                    RibbonButton1.Text = "Row:" & I & "/" & DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1
                    System.Windows.Forms.Application.DoEvents()

                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                    Dim CAVO As Object

                    CAVO = DS_CAVI.Tables("TABELLA_CAVI").Rows.Item(I).Item("CAVO")

                    Dim BGA_PRJ_strConn As String
                    BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB &
                           ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS

                    Dim BGA_PRJ_Conn As OleDbConnection
                    BGA_PRJ_Conn = New OleDbConnection(BGA_PRJ_strConn)
                    ' Kept in the outer variable so the Catch can close whichever per-cable
                    ' connection was last opened.
                    _BGA_PRJ_Conn = BGA_PRJ_Conn

                    Dim BGA_DBquery As String

                    ' The LEFT JOIN starts from TABELLA_CAVI, so an existing cable with no
                    ' interconnections still returns one row, with null interconnection fields.
                    ' Ordering by ID fixes the position J used for pairing below.
                    BGA_DBquery = "SELECT TABELLA_CAVI.CAVO, TABELLA_INTERCONNESSIONI.ID, TABELLA_INTERCONNESSIONI.REVISIONE_CONNESSIONE, TABELLA_INTERCONNESSIONI.PARTENZA_CONNESSIONE, TABELLA_INTERCONNESSIONI.ARRIVO_CONNESSIONE, TABELLA_INTERCONNESSIONI.NOTE_CONNESSIONE, TABELLA_INTERCONNESSIONI.MEMO_CONNESSIONE " & _
                            "FROM TABELLA_CAVI LEFT JOIN TABELLA_INTERCONNESSIONI ON TABELLA_CAVI.CAVO = TABELLA_INTERCONNESSIONI.CAVO " & _
                            "WHERE (((TABELLA_CAVI.CAVO)=?)) " & _
                            "ORDER BY TABELLA_CAVI.CAVO, TABELLA_INTERCONNESSIONI.ID;"

                    Dim BGA_DBcommand As OleDbCommand
                    Dim BGA_DBadapter As New OleDbDataAdapter
                    BGA_DBcommand = New OleDbCommand(BGA_DBquery, BGA_PRJ_Conn)
                    ' OleDb binds "?" placeholders by position; the "@CAVO" name does not affect
                    ' binding, only the order of added parameters does.
                    BGA_DBcommand.Parameters.AddWithValue("@CAVO", CAVO)
                    BGA_DBadapter.SelectCommand = BGA_DBcommand

                    BGA_PRJ_Conn.Open()                                  ' apro il database e leggo i dati
                    Dim DS_INTERCONNESSIONI As New DataSet
                    DS_INTERCONNESSIONI.Clear()
                    BGA_DBadapter.Fill(DS_INTERCONNESSIONI, "INTERCONNESSIONI_CAVI")
                    BGA_PRJ_Conn.Close()                                 ' chiudo il database

                    ' BGA_TMP_0 is cleared and rebuilt only when this query returns rows; it then
                    ' holds one "revision;start;end;note" string per interconnection, in ID order.
                    If DS_INTERCONNESSIONI.Tables("INTERCONNESSIONI_CAVI").Rows.Count - 1 <> -1 Then
                        Dim J As Integer = 0

                        ' Genero il MEMORY DATA
                        BGA_TMP_0.Clear()
                        For J = 0 To DS_INTERCONNESSIONI.Tables("INTERCONNESSIONI_CAVI").Rows.Count - 1
                            BGA_TMP_0.Add(New TEMP_DATA_0(
                                           DS_INTERCONNESSIONI.Tables("INTERCONNESSIONI_CAVI").Rows(J).Item("REVISIONE_CONNESSIONE") & ";" & DS_INTERCONNESSIONI.Tables("INTERCONNESSIONI_CAVI").Rows(J).Item("PARTENZA_CONNESSIONE") & ";" & DS_INTERCONNESSIONI.Tables("INTERCONNESSIONI_CAVI").Rows(J).Item("ARRIVO_CONNESSIONE") & ";" & DS_INTERCONNESSIONI.Tables("INTERCONNESSIONI_CAVI").Rows(J).Item("NOTE_CONNESSIONE")))
                        Next
                    End If

                    ' Devo aggiungere l'elenco dei FILI associati con i componenti di partenza e di arrivo ...

                    BGA_DBquery = "SELECT TABELLA_CAVI.CAVO, ANAGRAFICA_CAVI.CODICE_CAVO, ANAGRAFICA_CAVI.CODICE_FILO, ANAGRAFICA_FILI.ID, ANAGRAFICA_FILI.FILO " & _
                            "FROM (TABELLA_CAVI LEFT JOIN ANAGRAFICA_CAVI ON TABELLA_CAVI.CODICE_CAVO = ANAGRAFICA_CAVI.CODICE_CAVO) LEFT JOIN ANAGRAFICA_FILI ON ANAGRAFICA_CAVI.CODICE_FILO = ANAGRAFICA_FILI.CODICE_FILO " & _
                            "WHERE (((TABELLA_CAVI.CAVO)=?)) " & _
                            "ORDER BY TABELLA_CAVI.CAVO, ANAGRAFICA_FILI.ID;"

                    ' Second query lists the wires of the cable's code through ANAGRAFICA_CAVI and
                    ' ANAGRAFICA_FILI, ordered by wire ID; it reuses the same connection object,
                    ' reopened below.
                    Dim BGA_DBadapter_Wires As New OleDbDataAdapter
                    BGA_DBcommand = New OleDbCommand(BGA_DBquery, BGA_PRJ_Conn)
                    ' Same positional binding as the first query; the command is replaced, so only
                    ' this one parameter is bound.
                    BGA_DBcommand.Parameters.AddWithValue("@CAVO", CAVO)
                    BGA_DBadapter_Wires.SelectCommand = BGA_DBcommand

                    BGA_PRJ_Conn.Open()                                  ' apro il database e leggo i dati
                    DS_INTERCONNESSIONI = New DataSet
                    DS_INTERCONNESSIONI.Clear()
                    BGA_DBadapter_Wires.Fill(DS_INTERCONNESSIONI, "FILI_CAVI")
                    BGA_PRJ_Conn.Close()                                 ' chiudo il database

                    ' One TI line is written per wire row of the current cable.
                    If DS_INTERCONNESSIONI.Tables("FILI_CAVI").Rows.Count - 1 <> -1 Then
                        Dim J As Integer = 0

                        For J = 0 To DS_INTERCONNESSIONI.Tables("FILI_CAVI").Rows.Count - 1
                            Dim RIGA_DATI As String
                            ' Line starts with an empty field, then the cable name and the wire
                            ' name.
                            RIGA_DATI = ";" + DS_INTERCONNESSIONI.Tables("FILI_CAVI").Rows(J).Item("CAVO") + "" + ";" + DS_INTERCONNESSIONI.Tables("FILI_CAVI").Rows(J).Item("FILO") + "" + ";"

                            ' Pairs by position: wire J gets interconnection J. With 5 wires and 3
                            ' interconnections, rows 0 to 2 carry interconnection data and rows 3
                            ' and 4 end in ";;;", four empty fields matching the four joined
                            ' values. Interconnections beyond the wire count are not written.
                            If J <= BGA_TMP_0.Count - 1 Then
                                RIGA_DATI = RIGA_DATI + BGA_TMP_0.Item(J).TEMP_STRING_1.ToString & vbCrLf
                            Else
                                RIGA_DATI = RIGA_DATI + ";;;" & vbCrLf
                            End If

                            ROW_NUMBER = ROW_NUMBER + 1
                            Print(1, RIGA_DATI)
                        Next
                    End If
                Next
            End If

            ' Closes the TI file before its success message.
            FileClose()

            MsgBox("Export to WorkProgress 'TI'-Data WEB Server .CSV Format" & vbCrLf & "Successfully completed ...", MsgBoxStyle.Information)

            ' Reopens the database and reloads the full cable table, sorted by CAVO, to drive the
            ' TP file.
            _BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & _
                     ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
            _BGA_PRJ_Conn = New OleDbConnection(_BGA_PRJ_strConn)
            _BGA_PRJ_Conn.Open()

            QRY_STRING = "SELECT * FROM TABELLA_CAVI ORDER BY TABELLA_CAVI.CAVO"

            DS_CAVI = New DataSet
            Dim DBAdapt_CAVI_1 As New OleDbDataAdapter(QRY_STRING, _BGA_PRJ_Conn)
            DBAdapt_CAVI_1.Fill(DS_CAVI, "TABELLA_CAVI")
            _BGA_PRJ_Conn.Close()

            FileClose()

            ' Reopens file number 1 as the TP file, overwriting any previous copy.
            FileOpen(1, My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (WorkProgress 'TP'-Data WEB Server).csv", OpenMode.Output, , , -1)
            ROW_NUMBER = 1

            If DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                RibbonProgressBar1.Maximum = DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1
                RibbonProgressBar1.Minimum = 0
                RibbonProgressBar1.Value = 0
            End If

            If DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                For I = 0 To DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1
                    RibbonProgressBar1.Value = I
                    RibbonButton1.Text = "Row:" & I & "/" & DS_CAVI.Tables("TABELLA_CAVI").Rows.Count - 1
                    System.Windows.Forms.Application.DoEvents()

                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                    Dim CAVO As Object

                    CAVO = DS_CAVI.Tables("TABELLA_CAVI").Rows.Item(I).Item("CAVO")

                    Dim BGA_PRJ_strConn As String
                    BGA_PRJ_strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB &
                           ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS

                    Dim BGA_PRJ_Conn As OleDbConnection
                    BGA_PRJ_Conn = New OleDbConnection(BGA_PRJ_strConn)
                    _BGA_PRJ_Conn = BGA_PRJ_Conn

                    Dim BGA_DBquery As String

                    ' The INNER JOIN means a cable with no fill rows writes nothing to the TP
                    ' file; ordering by the fill ID keeps the cable's routes in their stored
                    ' sequence.
                    BGA_DBquery = "SELECT TABELLA_RIEMPIMENTI.REVISIONE_RIEMPIMENTO, TABELLA_RIEMPIMENTI.CAVO, TABELLA_PERCORSI.REVISIONE_PERCORSO, TABELLA_PERCORSI.PERCORSO, TABELLA_PERCORSI.CODICE_PERCORSO, TABELLA_PERCORSI.LUNGHEZZA_PERCORSO, TABELLA_PERCORSI.LIVELLO_PERCORSO, TABELLA_PERCORSI.DIMENSIONE_PERCORSO, TABELLA_PERCORSI.TIPO_PERCORSO, TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO " &
                        "FROM TABELLA_RIEMPIMENTI INNER JOIN TABELLA_PERCORSI ON TABELLA_RIEMPIMENTI.PERCORSO = TABELLA_PERCORSI.PERCORSO " &
                        "Where (((TABELLA_RIEMPIMENTI.CAVO) =?)) " &
                        "ORDER BY TABELLA_RIEMPIMENTI.CAVO, TABELLA_RIEMPIMENTI.ID;"

                    Dim BGA_DBcommand As OleDbCommand
                    Dim BGA_DBadapter As New OleDbDataAdapter
                    BGA_DBcommand = New OleDbCommand(BGA_DBquery, BGA_PRJ_Conn)
                    ' Positional binding again: the single "?" receives this cable's CAVO value.
                    BGA_DBcommand.Parameters.AddWithValue("@CAVO", CAVO)
                    BGA_DBadapter.SelectCommand = BGA_DBcommand

                    BGA_PRJ_Conn.Open()                                  ' apro il database e leggo i dati
                    Dim DS_GENERAL As New DataSet
                    DS_GENERAL.Clear()
                    BGA_DBadapter.Fill(DS_GENERAL, "PERCORSI")
                    BGA_PRJ_Conn.Close()                                 ' chiudo il database

                    ' Writes one TP line per route the cable fills.
                    If DS_GENERAL.Tables("PERCORSI").Rows.Count - 1 <> -1 Then
                        Dim K As Integer = 0

                        For K = 0 To DS_GENERAL.Tables("PERCORSI").Rows.Count - 1
                            Dim RIGA_DATI As String

                            ' Line starts with an empty field, then the fill revision, cable and
                            ' eight route fields ending with the route's fill value.
                            RIGA_DATI = ";" & DS_GENERAL.Tables("PERCORSI").Rows(K).Item("REVISIONE_RIEMPIMENTO") & ";" & DS_GENERAL.Tables("PERCORSI").Rows(K).Item("CAVO") & ";" &
                                        DS_GENERAL.Tables("PERCORSI").Rows(K).Item("REVISIONE_PERCORSO") & ";" & DS_GENERAL.Tables("PERCORSI").Rows(K).Item("PERCORSO") & ";" &
                                        DS_GENERAL.Tables("PERCORSI").Rows(K).Item("CODICE_PERCORSO") & ";" & DS_GENERAL.Tables("PERCORSI").Rows(K).Item("LUNGHEZZA_PERCORSO") & ";" &
                                        DS_GENERAL.Tables("PERCORSI").Rows(K).Item("LIVELLO_PERCORSO") & ";" & DS_GENERAL.Tables("PERCORSI").Rows(K).Item("DIMENSIONE_PERCORSO") & ";" &
                                        DS_GENERAL.Tables("PERCORSI").Rows(K).Item("TIPO_PERCORSO") & ";" & DS_GENERAL.Tables("PERCORSI").Rows(K).Item("RIEMPIMENTO_PERCORSO") & vbCrLf

                            ROW_NUMBER = ROW_NUMBER + 1
                            Print(1, RIGA_DATI)
                        Next
                    End If
                Next
            End If

            ' Closes the TP file before its message.
            FileClose()

            MsgBox("Export to WorkProgress 'TP'-Data WEB Server .CSV Format" & vbCrLf & "Successfully completed ...", MsgBoxStyle.Information)

            ' The wait cursor is reset only here, after all three files, and a final message
            ' confirms the whole export.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Export to WorkProgress data WEB Server .CSV Format" & vbCrLf & "Successfully completed ...", MsgBoxStyle.Information)

            ' Hides the progress bar that was shown at the start of the export.
            RibbonProgressBar1.Visible = False
            Me.Refresh()

        Catch ex As Exception
            ' Restores the cursor and hides the progress bar so the form is usable again after a
            ' failure at any stage.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            RibbonProgressBar1.Visible = False

            ' The error text is put on the clipboard so the user can paste it. Any file or
            ' connection still open is closed here.
            FileClose()
            ' _BGA_PRJ_Conn holds the most recently created connection, whether the table
            ' connection or a per-cable one.
            If _BGA_PRJ_Conn IsNot Nothing Then _BGA_PRJ_Conn.Close()
            Clipboard.Clear()
            ' Only the exception message is copied; no stack trace or file name is added.
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a plant unit name, writes it into WP_AREA_IMPIANTO, then reloads the grid with the
    ''' default cable query sorted by CAVO.
    ''' </summary>
    Private Sub InsertPlantUnitReferenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertPlantUnitReferenceToolStripMenuItem.Click
        Try

            ' Lets pending repaints run before the modal InputBox opens.
            System.Windows.Forms.Application.DoEvents()

            Dim CABLE_AREA As String

            CABLE_AREA = InputBox("Plant Unit reference for current cables ...", "Pelrerio Info", "Plant Unit name")
            ' InputBox returns "" on Cancel; leaving the default text unchanged also aborts, so in
            ' both cases nothing is written.
            If CABLE_AREA = "Plant Unit name" Or CABLE_AREA = "" Then Return

            Dim CMD_UPDATE_0 As String
            ' There is no WHERE clause, so every row of TABELLA_CAVI receives the value, not only
            ' the rows the grid shows.
            CMD_UPDATE_0 = "UPDATE TABELLA_CAVI SET TABELLA_CAVI.WP_AREA_IMPIANTO = ?;"

            ' ESEGUO IL COMANDO DI AGGIORNAMENTO
            Dim BGA_PRJ_Cmd As OleDbCommand
            ' Uses the connection string kept in My.Settings.BGA_PRJ_strConn; Using disposes the
            ' connection even if ExecuteNonQuery throws.
            Using BGA_PRJ_strConn As New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                BGA_PRJ_strConn.Open()
                BGA_PRJ_Cmd = New OleDbCommand(CMD_UPDATE_0, BGA_PRJ_strConn)
                ' Bound to the single "?" by position.
                BGA_PRJ_Cmd.Parameters.AddWithValue("@AREA", CABLE_AREA)
                BGA_PRJ_Cmd.ExecuteNonQuery()
                BGA_PRJ_strConn.Close()
            End Using

            ' Assegnazione dei dati per la CABLE LIST TABLE

            QRY_STRING_Order_WorkProgress = "CAVO"

            Dim QRY_TABELLA_CAVI As String
            ' Sort order is reset to CAVO. The INNER JOIN keeps only cables whose
            ' QUADRO_RIFERIMENTO appears in CAPITOLI_TABELLA_CAVI, and cables whose name starts
            ' with BRIDGE are left out.
            QRY_TABELLA_CAVI = "SELECT TABELLA_CAVI.* FROM TABELLA_CAVI INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) ORDER BY " & QRY_STRING_Order_WorkProgress
            ' The data is loaded first, then Aggiorna_Dati_Griglia is called, in that order.
            Load_DataBASE(QRY_TABELLA_CAVI)

            Aggiorna_Dati_Griglia()

            ' An empty BindingSource after reload most likely means no cable matched the chapter
            ' table, so the message points the user there.
            If BindingSource1.Count - 1 = -1 Then
                MsgBox("Please check 'Table of cable CHAPTER' if the data table is empty ...", MsgBoxStyle.Information, "Pelrerio Info")
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Plant Unit update successfully executed ... ", MsgBoxStyle.Information, "Pelrerio Info")

        Catch ex As Exception
            ' Resets the cursor before showing the error.
            Me.Cursor = System.Windows.Forms.Cursors.Default

            Clipboard.Clear()

            Dim StackTrace As StackFrame
            Dim Method As System.Reflection.MethodBase

            ' A new StackFrame with no arguments describes the current method, whose name is added
            ' to the message.
            StackTrace = New StackFrame
            Method = StackTrace.GetMethod

            Dim ERROR_MESSAGE As String
            ' Result reads like "message (form name - method name)", so the pasted text shows
            ' where the error arose.
            ERROR_MESSAGE = ex.Message & vbCrLf & "(" & Me.Name & " - " & Method.Name & ")"
            Clipboard.SetText(ERROR_MESSAGE)
            MsgBox(ERROR_MESSAGE, vbCritical, "DalroZo error information ...")

            ' The same text, prefixed with "Error: ", is passed to RegistrazioneEVENTO.
            RegistrazioneEVENTO("Error: " & ERROR_MESSAGE)
        End Try
    End Sub


End Class
