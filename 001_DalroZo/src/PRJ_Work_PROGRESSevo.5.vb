' Moves cable work-progress data between the project's password-protected Access database and
' separate "WorkPROGRESS" Access files, and handles the zoom menu items of this form. Export
' copies a template database next to the project and fills its TABELLA_CAVI from the project.
' Import reads a chosen WorkPROGRESS file cable by cable, writes the site values into the matching
' rows of C1TrueDBGrid1, then calls Update_DataBASE. A third handler uses a scratch table in the
' chosen file to append to NEWcable_SITE the site cables that the project lacks. Zoom items keep
' one checked entry and pass a scale factor to BGA_Zoom.
Imports C1.Win.C1Ribbon
Partial Public Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Exports the project's cables into a new dated WorkPROGRESS file in the project folder.
    ''' Existing rows in that file's TABELLA_CAVI are removed first, and then the project rows are
    ''' inserted.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Try


            Me.Cursor = Cursors.WaitCursor

            Dim DataSoperazione As Date = Now
            ' The day-month-year stamp goes into the file name. For project "P1" at revision "2"
            ' the target is "P1-WorkPROGRESS(Rev2_dd-MM-yyyy).accdb", so a second export on the
            ' same day at the same revision targets the same file.
            Dim DataStringa As String = DataSoperazione.ToString("dd-MM-yyyy")

            Dim accdbFILE_SOURCE As String = Application.StartupPath & "\WorkPROGRESS.accdb"
            Dim accdbFILE_DEST As String = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "-WorkPROGRESS" & "(Rev" & My.Settings.REV_tc & "_" & DataStringa & ")" & ".accdb"


            ' The template WorkPROGRESS.accdb in the program folder supplies the table structure
            ' that the INSERT below expects to find in the new file.
            FileCopy(accdbFILE_SOURCE, accdbFILE_DEST)

            ' Built from the same pieces as accdbFILE_DEST and must stay identical to it; no
            ' password is given, so the copied template is opened as an unprotected file.
            Dim PathFILE_accdb As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "-WorkPROGRESS" & "(Rev" & My.Settings.REV_tc & "_" & DataStringa & ")" & ".accdb"


            ' Empties the copied TABELLA_CAVI so that the new file holds only the rows exported
            ' below, whatever the template contained.
            Dim SQLquery_del As String = "DELETE * FROM TABELLA_CAVI "
            Using Conn_del As New OleDb.OleDbConnection(PathFILE_accdb)
                Dim Comm_del As OleDb.OleDbCommand
                Conn_del.Open()
                Comm_del = New OleDb.OleDbCommand(SQLquery_del, Conn_del)
                Comm_del.ExecuteNonQuery()
                Conn_del.Close()
            End Using


            ' The project database is opened with the password kept in settings, so the read and
            ' the cross-file write both run on this connection.
            Dim PathFILE_accdb_SOURCE As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS

            ' Runs against the project but writes into the external file, which is named by its
            ' bracketed full path. The inner join drops cables whose QUADRO_RIFERIMENTO has no row
            ' in CAPITOLI_TABELLA_CAVI. Cables whose name starts with BRIDGE are left out, and
            ' rows are inserted in chapter order and then by cable name.
            Dim SQLquery1 As String = "INSERT INTO [" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "-WorkPROGRESS" & "(Rev" & My.Settings.REV_tc & "_" & DataStringa & ")" & ".accdb].TABELLA_CAVI " &
            "SELECT TABELLA_CAVI.* " &
            "FROM TABELLA_CAVI INNER JOIN CAPITOLI_TABELLA_CAVI ON TABELLA_CAVI.QUADRO_RIFERIMENTO = CAPITOLI_TABELLA_CAVI.QUADRO " &
            "WHERE (((TABELLA_CAVI.CAVO) Not Like 'BRIDGE%')) ORDER BY CAPITOLI_TABELLA_CAVI.CAPITOLO, TABELLA_CAVI.CAVO; "

            Using Conn1 As New OleDb.OleDbConnection(PathFILE_accdb_SOURCE)
                Dim Comm1 As OleDb.OleDbCommand
                Conn1.Open()
                Comm1 = New OleDb.OleDbCommand(SQLquery1, Conn1)
                Comm1.ExecuteNonQuery()
                Conn1.Close()
            End Using

            Me.Cursor = Cursors.Default

            MsgBox("Data Successfully exported to the Work PROGRESS database  ...", MsgBoxStyle.Exclamation, "Pelrerio Info")


        Catch ex As Exception
            ' Each failure is reported three ways: in a message box, in the event log through
            ' TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO, and on the clipboard. StackFrame
            ' supplies this handler's name for the text. The same pattern appears in the two
            ' import handlers below.
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim errLine As String = ex.Message & ControlChars.CrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(errLine, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errLine)
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(errLine)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the rows already loaded in C1TrueDBGrid1 from a site WorkPROGRESS file. Matching is
    ''' done by CAVO, one grid row at a time, and the user confirms before site data overwrites
    ''' locally recorded progress that differs from it.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Try
            ' The default button is No, so pressing Enter cancels the long import.
            If MessageBox.Show("Import data requires a few minutes do you want continue ... ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            RibbonProgressBar1.Visible = True


            Dim fd As OpenFileDialog = New OpenFileDialog()

            fd.RestoreDirectory = True ' Ripristina la directory corrente prima di chiudere se era su disco locale. "Ripristina la cartella corrente prima della chiusura"
            fd.AddExtension = True ' Aggiungo l'estensione se il nome file non la contiene
            ' Valid extensions .... " Valori immissione validati"
            fd.ValidateNames = True

            fd.ShowHelp = True

            fd.DefaultExt = "accdb" 'estensione da aggiungere in automatico Senza punto se non la trova sul nome file
            fd.FileName = ""                'Nome file da visualizzare
            fd.Title = "Open Pelrerio WorkPROGRESS data"        'Titolo della casella
            fd.Filter = "Pelrerio (*.accdb)|*.accdb|All Files (*.*)|*.*" 'Tipi di file da visualizzare
            fd.FilterIndex = 1                                             'Nr index filtro visualizzazione predefinito
            fd.InitialDirectory = My.Application.Info.DirectoryPath

            Dim rowsselection_focus As String
            rowsselection_focus = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            Dim rowsselection_col As Integer
            rowsselection_col = C1TrueDBGrid1.Col

            If fd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then ' tramite OK apro  il Database
                ' The check is case-insensitive and only looks for "WORKPROGRESS" somewhere in the
                ' full path of the chosen file; any other file is refused before it is opened.
                If InStr(UCase(fd.FileName), "WORKPROGRESS") = 0 Then
                    MsgBox("WARNING site data file not correct ('WorkProgress' string required....)", MsgBoxStyle.Critical, "Pelrerio Info")
                    Me.Cursor = Cursors.Default

                    Exit Sub
                End If

                ' The site file is opened without a password, unlike the project database.
                Dim PathFILE_accdb As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fd.FileName

                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor

                '--------------------------------------------------------------------------------------


                If C1TrueDBGrid1.Splits(0).Rows.Count - 1 <> -1 Then '<--- verifica che ci siano righe

                    RibbonProgressBar1.Minimum = 0
                    ' The maximum is Count - 1 because the bar is set to the zero-based row index
                    ' J, so it reaches the end on the last row.
                    RibbonProgressBar1.Maximum = C1TrueDBGrid1.Splits(0).Rows.Count - 1

                    For J = 0 To C1TrueDBGrid1.Splits(0).Rows.Count - 1


                        Application.DoEvents()
                        Me.Cursor = Cursors.WaitCursor

                        ' The positional OLE DB parameter "?" is filled from this row's CAVO
                        ' below. A separate connection is opened and closed for every grid row.
                        Dim SQLquery As String = " SELECT * FROM TABELLA_CAVI WHERE CAVO = ?"
                        Dim connPepa As OleDb.OleDbConnection
                        connPepa = New OleDb.OleDbConnection(PathFILE_accdb)

                        connPepa.Open()

                        Dim ds As System.Data.DataSet
                        ds = New System.Data.DataSet
                        ds.AcceptChanges()

                        Dim da As New OleDb.OleDbDataAdapter(SQLquery, connPepa)
                        da.SelectCommand.Parameters.AddWithValue("?", C1TrueDBGrid1(J, "CAVO").ToString)
                        Try
                            da.Fill(ds, "TABELLA_CAVI")
                        Finally
                            connPepa.Close()
                        End Try

                        ' Kcount_cab starts at 0, so the comparison below uses only the first site
                        ' row for this cable. The answer defaults to Yes, so rows that need no
                        ' prompt are imported directly.
                        Dim Kcount_cab As Integer = 0
                        Dim RISPOSTA_MSG_OK As DialogResult = Windows.Forms.DialogResult.Yes

                        ' Grid rows whose cable is absent from the site file are left untouched.
                        If ds.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then '<--- verifica che ci siano righe cavi richiesti

                            ' A prompt is possible only when the local cable already has a
                            ' non-null, non-zero laid length. For example, local 120 against site
                            ' 125 triggers the question, while a local value of 0 imports
                            ' silently.
                            If IsDBNull(C1TrueDBGrid1(J, "LUNGHEZZA_POSATA")) = False Then 'verifica se il cavo locale è già posato o meno
                                If C1TrueDBGrid1(J, "LUNGHEZZA_POSATA") <> 0 Then 'verifica se il cavo locale è già posato o meno
                                    ' All seven progress fields are compared as strings. If every
                                    ' one matches, nothing is asked and the import goes ahead with
                                    ' the identical values.
                                    If C1TrueDBGrid1(J, "PERCORSI_DISPONIBILI").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("PERCORSI_DISPONIBILI").ToString _
                                 And C1TrueDBGrid1(J, "CAVO_POSATO").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_POSATO").ToString _
                                 And C1TrueDBGrid1(J, "LUNGHEZZA_POSATA").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("LUNGHEZZA_POSATA").ToString _
                                 And C1TrueDBGrid1(J, "PARTENZA_CONNESSO").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("PARTENZA_CONNESSO").ToString _
                                 And C1TrueDBGrid1(J, "ARRIVO_CONNESSO").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("ARRIVO_CONNESSO").ToString _
                                 And C1TrueDBGrid1(J, "NOTE_CAVO").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("NOTE_CAVO").ToString _
                                 And C1TrueDBGrid1(J, "CAVO_CANCELLATO").ToString = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_CANCELLATO").ToString _
                                 Then


                                    Else


                                        ' The prompt lists local and site values side by side, and
                                        ' its default button is No. Answering No skips this cable
                                        ' only; the loop moves on to the next grid row.
                                        RISPOSTA_MSG_OK = MessageBox.Show("Existing work progress data " & vbCrLf & vbCrLf &
                                                                          "Cable: " & C1TrueDBGrid1(J, "CAVO").ToString & vbCrLf & vbCrLf &
                                                                          "Run: " & C1TrueDBGrid1(J, "PERCORSI_DISPONIBILI").ToString & vbCrLf &
                                                                          "Run (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("PERCORSI_DISPONIBILI") & vbCrLf &
                                                                             "--------------------------------" & vbCrLf &
                                                                          "Pulled: " & C1TrueDBGrid1(J, "CAVO_POSATO").ToString & vbCrLf &
                                                                          "Pulled (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_POSATO") & vbCrLf &
                                                                               "--------------------------------" & vbCrLf &
                                                                          "Lenght installed on site: " & C1TrueDBGrid1(J, "LUNGHEZZA_POSATA").ToString & vbCrLf &
                                                                          "Lenght installed on site (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("LUNGHEZZA_POSATA") & vbCrLf &
                                                                             "--------------------------------" & vbCrLf &
                                                                          "From Board connected: " & C1TrueDBGrid1(J, "PARTENZA_CONNESSO").ToString & vbCrLf &
                                                                          "From Board connected (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("PARTENZA_CONNESSO") & vbCrLf &
                                                                               "--------------------------------" & vbCrLf &
                                                                          "To Board connected: " & C1TrueDBGrid1(J, "ARRIVO_CONNESSO").ToString & vbCrLf &
                                                                          "To Board connected (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("ARRIVO_CONNESSO") & vbCrLf &
                                                                               "--------------------------------" & vbCrLf &
                                                                          "Cable Note: " & C1TrueDBGrid1(J, "NOTE_CAVO").ToString & vbCrLf &
                                                                          "Cable Note (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("NOTE_CAVO") & vbCrLf &
                                                                               "--------------------------------" & vbCrLf &
                                                                          "Cable Delete: " & C1TrueDBGrid1(J, "CAVO_CANCELLATO").ToString & vbCrLf &
                                                                          "Cable Delete (new data from site): " & ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_CANCELLATO") & vbCrLf & vbCrLf &
                                                                          "do you want continue with record importation ... ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                    End If

                                End If

                            End If


                            If RISPOSTA_MSG_OK = Windows.Forms.DialogResult.Yes Then
                                ' Every site row with this CAVO is applied in turn. The plain
                                ' fields end with the values of the last row, while
                                ' AGGIORNAMENTO_CANTIERE gains one prepended entry per row.
                                For Kcount_cab = 0 To ds.Tables("TABELLA_CAVI").Rows.Count - 1

                                    If IsDBNull(C1TrueDBGrid1(J, "LUNGHEZZA_POSATA")) = False Then
                                        ' The newest site note is placed on top of the history,
                                        ' tagged with the local laid length as it was before this
                                        ' import. For example, site note "tray done" with local
                                        ' length 120 gives "tray done - (120)", a line break, then
                                        ' the previous text. This line must stay before the length
                                        ' is overwritten below.
                                        C1TrueDBGrid1(J, "AGGIORNAMENTO_CANTIERE") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("AGGIORNAMENTO_CANTIERE") & " - (" & C1TrueDBGrid1(J, "LUNGHEZZA_POSATA").ToString & ")" & vbCrLf & C1TrueDBGrid1(J, "AGGIORNAMENTO_CANTIERE").ToString
                                    Else
                                        C1TrueDBGrid1(J, "AGGIORNAMENTO_CANTIERE") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("AGGIORNAMENTO_CANTIERE") & vbCrLf & C1TrueDBGrid1(J, "AGGIORNAMENTO_CANTIERE").ToString
                                    End If

                                    C1TrueDBGrid1(J, "PERCORSI_DISPONIBILI") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("PERCORSI_DISPONIBILI")
                                    C1TrueDBGrid1(J, "CAVO_POSATO") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_POSATO")

                                    ' A cable that the site marks as deleted gets both its total
                                    ' and laid length set to 0. Otherwise the site's laid length
                                    ' replaces the local one.
                                    If ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_CANCELLATO") = True Then
                                        C1TrueDBGrid1(J, "LUNGHEZZA_TOTALE") = 0
                                        C1TrueDBGrid1(J, "LUNGHEZZA_POSATA") = 0
                                    Else
                                        C1TrueDBGrid1(J, "LUNGHEZZA_POSATA") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("LUNGHEZZA_POSATA")
                                    End If
                                    C1TrueDBGrid1(J, "NOTE_CAVO") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("NOTE_CAVO")
                                    C1TrueDBGrid1(J, "CAVO_CANCELLATO") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("CAVO_CANCELLATO")
                                    C1TrueDBGrid1(J, "PARTENZA_CONNESSO") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("PARTENZA_CONNESSO")
                                    C1TrueDBGrid1(J, "ARRIVO_CONNESSO") = ds.Tables("TABELLA_CAVI").Rows(Kcount_cab).Item("ARRIVO_CONNESSO")

                                Next
                            End If

                        End If
                        ' Advances the bar after each grid row, whether or not that row was
                        ' updated.
                        RibbonProgressBar1.Value = J
                    Next

                End If

            End If


            ' Reached on every path that does not exit early or fail, including a cancelled file
            ' dialog and an empty grid.
            Call Update_DataBASE()

            RibbonProgressBar1.Visible = False

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Also hides the progress bar shown at the start, so a failure does not leave it on
            ' screen.
            RibbonProgressBar1.Visible = False
            Dim sf As New StackFrame()
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim errLine As String = ex.Message & ControlChars.CrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(errLine, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errLine)
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(errLine)
        End Try
    End Sub

    ''' <summary>
    ''' Finds cables that exist in a chosen site WorkPROGRESS file but not in the project. A copy of
    ''' the project cables is placed in that file's TABELLA_CAVI_tmp, the unmatched site rows are
    ''' appended to NEWcable_SITE, and the copy is then cleared.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Try
            If MessageBox.Show("Import data requires a few minutes do you want continue ... ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim fd As OpenFileDialog = New OpenFileDialog()

            fd.RestoreDirectory = True ' Ripristina la directory corrente prima di chiudere se era su disco locale. "Ripristina la cartella corrente prima della chiusura"
            fd.AddExtension = True ' Aggiungo l'estensione se il nome file non la contiene
            ' Valid extensions .... " Valori immissione validati"
            fd.ValidateNames = True

            fd.ShowHelp = True

            fd.DefaultExt = "dan" 'estensione da aggiungere in automatico Senza punto se non la trova sul nome file
            fd.FileName = ""                'Nome file da visualizzare
            fd.Title = "Open Pelrerio WorkPROGRESS data"        'Titolo della casella
            fd.Filter = "Pelrerio (*.accdb)|*.accdb|All Files (*.*)|*.*" 'Tipi di file da visualizzare
            fd.FilterIndex = 1                                             'Nr index filtro visualizzazione predefinito
            fd.InitialDirectory = My.Application.Info.DirectoryPath

            Dim rowsselection_focus As String
            rowsselection_focus = C1TrueDBGrid1.Columns("CAVO").Value.ToString
            Dim rowsselection_col As Integer
            rowsselection_col = C1TrueDBGrid1.Col

            If fd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then ' tramite OK apro  il Database
                ' Uses the same file-name check as the import, and refuses any file whose path
                ' lacks "WORKPROGRESS".
                If InStr(UCase(fd.FileName), "WORKPROGRESS") = 0 Then
                    MsgBox("WARNING site data file not correct ('WorkProgress' string required....)", MsgBoxStyle.Critical, "Pelrerio Info")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor

                '-----------------------------------------------------------------------------
                Dim PathFILE_accdb As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fd.FileName
                ' Clears the scratch table so that the comparison below sees only the project rows
                ' copied in this run.
                Dim SQLquery_del As String = "DELETE * FROM TABELLA_CAVI_tmp "
                Using Conn_del As New OleDb.OleDbConnection(PathFILE_accdb)
                    Dim Comm_del As OleDb.OleDbCommand
                    Conn_del.Open()
                    Comm_del = New OleDb.OleDbCommand(SQLquery_del, Conn_del)
                    Comm_del.ExecuteNonQuery()
                    Conn_del.Close()
                End Using


                '-----------------------------------------------------------------------------
                Dim PathFILE_accdb_SOURCE As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS
                ' Runs on the project connection and writes into the site file through the IN
                ' clause. Single quotes in the path are doubled so the path stays a valid SQL
                ' literal; for example, a folder "Site's data" becomes "Site''s data".
                Dim SQLquery1 As String = "INSERT INTO TABELLA_CAVI_tmp IN '" & Replace(fd.FileName, "'", "''") & "' SELECT TABELLA_CAVI.* FROM TABELLA_CAVI;"

                Using Conn1 As New OleDb.OleDbConnection(PathFILE_accdb_SOURCE)
                    Dim Comm1 As OleDb.OleDbCommand
                    Conn1.Open()
                    Comm1 = New OleDb.OleDbCommand(SQLquery1, Conn1)
                    Comm1.ExecuteNonQuery()
                    Conn1.Close()
                End Using


                '-----------------------------------------------------------------------------
                Dim PathFILE_accdb_DEST As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fd.FileName
                ' Runs inside the site file. The left join pairs each site cable with the project
                ' copy; the IIf yields Null when the CAVO values match and the site CAVO when no
                ' partner was found. Only unmatched site cables therefore pass the filter.
                ' NEWcable_SITE is not emptied here, so each run appends to its existing rows.
                Dim SQLquery As String = "INSERT INTO NEWcable_SITE SELECT TABELLA_CAVI.* FROM TABELLA_CAVI LEFT JOIN TABELLA_CAVI_tmp ON TABELLA_CAVI.CAVO = TABELLA_CAVI_tmp.CAVO WHERE (((IIf([TABELLA_CAVI]![CAVO]=[TABELLA_CAVI_tmp]![CAVO],Null,[TABELLA_CAVI]![CAVO])) Is Not Null)); "
                Using Conn As New OleDb.OleDbConnection(PathFILE_accdb_DEST)
                    Dim Comm As OleDb.OleDbCommand
                    Conn.Open()
                    Comm = New OleDb.OleDbCommand(SQLquery, Conn)
                    Comm.ExecuteNonQuery()
                    Conn.Close()
                End Using

                '-----------------------------------------------------------------------------

                Dim SQLquery2 As String = "DELETE * FROM TABELLA_CAVI_tmp "
                ' Empties the scratch table again so that the project copy does not stay inside
                ' the site file after the check.
                Using Conn2 As New OleDb.OleDbConnection(PathFILE_accdb_DEST)
                    Dim Comm2 As OleDb.OleDbCommand
                    Conn2.Open()
                    Comm2 = New OleDb.OleDbCommand(SQLquery2, Conn2)
                    Comm2.ExecuteNonQuery()
                    Conn2.Close()
                End Using

                Me.Cursor = Cursors.Default

            End If
            Me.Cursor = Cursors.Default
            ' Sits outside the dialog's If, so the completion message also appears when the file
            ' dialog was cancelled.
            MsgBox("Search cable from site Successfully verify ...", MsgBoxStyle.Exclamation, "Pelrerio Info")


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As New StackFrame()
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim errLine As String = ex.Message & ControlChars.CrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            MsgBox(errLine, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & errLine)
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(errLine)
        End Try
    End Sub

    ''' <summary>
    ''' Nine zoom items act as a single choice: each handler clears the other eight and checks its
    ''' own, then passes its scale to BGA_Zoom, here 1 for 100%.
    ''' </summary>
    Private Sub Zoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = True
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(1)


        Catch ex As Exception
            ' Zoom errors only reset the cursor, copy the message to the clipboard and show it;
            ' unlike the data handlers, they write nothing to the event log.
            Me.Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)

            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Selects 50% and passes 0.5 to BGA_Zoom, with the same single-check pattern and the same
    ''' error handling as Zoom100.
    ''' </summary>
    Private Sub Zoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom50.Click
        Try

            Zoom50.Checked = True
            Zoom60.Checked = False
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False

            BGA_Zoom(0.5)

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)

            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Selects 60% and passes 0.6 to BGA_Zoom; the other zoom items are cleared in the same way.
    ''' </summary>
    Private Sub Zoom60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom60.Click
        Try

            Zoom50.Checked = False
            Zoom60.Checked = True
            Zoom70.Checked = False
            Zoom80.Checked = False
            Zoom90.Checked = False
            Zoom100.Checked = False
            Zoom120.Checked = False
            Zoom150.Checked = False
            Zoom200.Checked = False
            BGA_Zoom(0.6)

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(ex.Message)

            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub
End Class
