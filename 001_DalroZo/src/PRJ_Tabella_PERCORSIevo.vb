' A Windows form lists the cable trays and conduits of the project table TABELLA_PERCORSI in a
' C1TrueDBGrid. From it the user can save edits, switch column filters, reload everything, delete
' the filtered rows, export the grid and open a detail window beside it. BGA_dataset holds the
' rows the grid edits, and BGA_dataadapter with BGA_builder writes its changes back to the
' database. Ricalcolo_Riempimento_Percorso works on its own connections: it reads the cables
' assigned to one route from TABELLA_RIEMPIMENTI joined to TABELLA_CAVI and stores a fill
' percentage in TABELLA_PERCORSI. Every event handler and the recalculation share one error path:
' show the message, log it and copy it to the clipboard.
Imports C1.Win.C1Command
Imports System.Management

Imports System.Net.Mail

Imports System.Data
Imports System.Data.OleDb
Imports C1.Win.C1Report
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports System.Globalization.CultureInfo
Imports System.IO.Directory
Imports System.IO.Path

Imports C1.Win.C1Ribbon

Partial Public Class PRJ_Tabella_PERCORSIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The save handler pushes the changes of the TABELLA_PERCORSI table in BGA_dataset to the
    ''' database through this adapter.
    ''' </summary>
    Private BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Private BGA_dataset As DataSet
    ''' <summary>
    ''' The save handler reads the UPDATE command from this builder after each save that had
    ''' changes.
    ''' </summary>
    Private BGA_builder As System.Data.OleDb.OleDbCommandBuilder

    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The save handler calls EndEdit on this source so that a cell still being edited reaches
    ''' BGA_dataset before changes are counted.
    ''' </summary>
    Private WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' DimH and DimW are hidden labels that keep the form's height and width as they were before
    ''' the detail window split the space.
    ''' </summary>
    Friend WithEvents DimH As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DimW As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Adds one to the run of digits at the end of a code and keeps the leading zeros. The text
    ''' before that run is kept as it is, and a code that ends in a letter comes back unchanged.
    ''' </summary>
    Public Function String_Increment(ByVal DATA_partial_NAME As String) As String
        Dim X As Long
        Dim Y As Long
        Dim Z As Long
        Dim Numero_Stringa As String
        Dim Output_Stringa2 As String

        Try
            'Metodo automatico
            For X = Len(DATA_partial_NAME) To 1 Step -1
                ' The scan runs from the last character toward the first and stops at the first
                ' character outside "0".."9".
                Numero_Stringa = Mid(DATA_partial_NAME, X, 1)
                If Numero_Stringa < "0" OrElse Numero_Stringa > "9" Then

                    ' Y is the number of digits after that character, so the result is padded back
                    ' to the same width.
                    Y = Len(DATA_partial_NAME) - X
                    If Y > 0 Then
                        Z = CLng(Mid(DATA_partial_NAME, X + 1))
                        ' Example: "CT009" stops at X=2 ("T"), Y=3, Z=9, and the result is "CT" &
                        ' "010" = "CT010". PadLeft never cuts, so "CT99" becomes "CT100".
                        Output_Stringa2 = DATA_partial_NAME.Substring(0, X) + (Z + 1).ToString().PadLeft(Y, "0")
                    Else
                        Output_Stringa2 = DATA_partial_NAME    'No numeric suffix found at all
                    End If

                    Return Output_Stringa2
                End If
            Next X

            ' This is reached only when every character is a digit. For example, "0042" becomes
            ' "0043".
            Z = CLng(DATA_partial_NAME)
            Y = Len(DATA_partial_NAME)
            Return (Z + 1).ToString().PadLeft(Y, "0")


        Catch ex As Exception
            ' Any failure gives Nothing, and so does an empty string: the loop does not run, and
            ' CLng("") throws.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gives the next letter in a fixed sequence that skips J, K, W, X and Y, so "I" is followed by
    ''' "L" and "V" by "Z".
    ''' </summary>
    Public Function String_Increment_CHAR(ByVal DATA_partial_NAME As String) As String
        Try
            Select Case DATA_partial_NAME
                ' Digits have no successor here, and Nothing is returned for them as for any other
                ' unmatched text.
                Case "0" To "9"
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
                    ' "Z" wraps around to the start of the sequence.
                    Return "A"


                Case Else
                    Return Nothing
            End Select

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Recalculates and stores the fill of one route. Riempimento_Percorso is passed ByVal, so the
    ''' value the caller passes is overwritten here and the caller never sees the result. The result
    ''' is found only in the RIEMPIMENTO_PERCORSO column of the database.
    ''' </summary>
    Public Sub Ricalcolo_Riempimento_Percorso(Percorso As String, Riempimento_Percorso As String, Tipo_Percorso As String, Dimensione_Percorso As String, Lunghezza_Percorso As String, Livello_Percorso As String)
        Dim Stringa_SQL As String

        Try
            ' A level of "-" skips the recalculation without any message.
            If Livello_Percorso.ToString = "-" Then
                Exit Sub
            End If

            ' These checks compare the text exactly, so only a value of "0" shows the message.
            ' Length is checked here and not used again in the calculation.
            If Dimensione_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") dimension not correct for filling recalculation ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If

            If Lunghezza_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") length not correct for filling recalculation ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If


            ' All four values must be non-empty. A type other than "P" or "T" passes every check
            ' and changes nothing.
            If Percorso <> "" And Tipo_Percorso <> "" And Dimensione_Percorso <> "" And Lunghezza_Percorso <> "" Then
                ' Type "P": the fill is the total cable diameter as a percentage of the route
                ' dimension.
                If Tipo_Percorso = "P" Then
                    Dim Condizione_SQL As String
                    Dim Connessione_SQL As System.Data.OleDb.OleDbConnection
                    Dim Tabella_SQL As System.Data.DataSet
                    Dim Adattatore_SQL As System.Data.OleDb.OleDbDataAdapter
                    Dim Somma_DIAMETRO_CAVO As Double

                    ' The query returns one row with the sum of the diameters of the cables
                    ' assigned to this route. The ? placeholder is filled by position.
                    Condizione_SQL = "SELECT Sum(TABELLA_CAVI.DIAMETRO_CAVO) AS SommaDiDIAMETRO_CAVO " &
                                     "FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO " &
                                     "GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"

                    ' The connection is closed in Finally right after Fill. The DataSet stays
                    ' readable after that because it holds its own copy of the rows.
                    Connessione_SQL = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    Connessione_SQL.Open()
                    Try
                        Tabella_SQL = New DataSet
                        Adattatore_SQL = New OleDb.OleDbDataAdapter(Condizione_SQL, Connessione_SQL)
                        Adattatore_SQL.SelectCommand.Parameters.AddWithValue("?", Percorso)
                        Adattatore_SQL.Fill(Tabella_SQL, "TMP_TABLE")
                        Tabella_SQL.AcceptChanges()
                    Finally
                        Connessione_SQL.Close()
                    End Try

                    Somma_DIAMETRO_CAVO = CDbl(0)
                    ' If no cable is assigned to the route, the query returns no rows, and the sum
                    ' stays 0.
                    If Tabella_SQL.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        ' If the assigned cables have no diameter, the LEFT JOIN makes Sum return
                        ' null, which shows as an empty string and is treated as 0.
                        If Tabella_SQL.Tables("TMP_TABLE").Rows(0)(0).ToString <> "" Then
                            Somma_DIAMETRO_CAVO = Format(Val(Tabella_SQL.Tables("TMP_TABLE").Rows(0)(0)), "0.00")
                        Else
                            Somma_DIAMETRO_CAVO = "0.00"
                        End If
                    End If

                    ' Example: diameters 10 and 15 give a sum of 25.00. With a dimension of 200,
                    ' the fill is 25 / 200 * 100 = "12.50".
                    Riempimento_Percorso = Format(Somma_DIAMETRO_CAVO / CDbl(Dimensione_Percorso) * CDbl(100), "0.00")
                    Stringa_SQL = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"
                    Dim SQL_Connessione As OleDbConnection
                    SQL_Connessione = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    SQL_Connessione.Open()
                    Try
                        Dim SQL_Comando As OleDbCommand = New OleDbCommand(Stringa_SQL, SQL_Connessione)
                        ' OLE DB parameters bind by position, so the fill value must be added
                        ' before the route name, in the order of the ? marks in SET and WHERE.
                        SQL_Comando.Parameters.AddWithValue("?", CDbl(Riempimento_Percorso))
                        SQL_Comando.Parameters.AddWithValue("?", Percorso)
                        SQL_Comando.ExecuteNonQuery()
                    Finally
                        SQL_Connessione.Close()
                    End Try

                End If

                ' Type "T": the fill compares the total cable cross-section with the area of a
                ' circle of diameter 0.75 × dimension.
                If Tipo_Percorso = "T" Then
                    Dim Condizione_SQL As String
                    Dim Connessione_SQL As System.Data.OleDb.OleDbConnection
                    Dim Tabella_SQL As System.Data.DataSet
                    Dim Adattatore_SQL As System.Data.OleDb.OleDbDataAdapter
                    Dim Somma_SUPERFICIE_CAVO As Double

                    ' In Access SQL the / operator is floating division, so each radius keeps its
                    ' fraction. A diameter of 15 gives a radius of 7.5.
                    Condizione_SQL = "SELECT Sum(([DIAMETRO_CAVO]/2)*([DIAMETRO_CAVO]/2)*3.14) AS SommaDiSUPERFICI_CAVO " &
                                     " FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO " &
                                     "GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"

                    Connessione_SQL = New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    Connessione_SQL.Open()
                    Try
                        Tabella_SQL = New DataSet
                        Adattatore_SQL = New OleDb.OleDbDataAdapter(Condizione_SQL, Connessione_SQL)
                        Adattatore_SQL.SelectCommand.Parameters.AddWithValue("?", Percorso)
                        Adattatore_SQL.Fill(Tabella_SQL, "TMP_TABLE")
                        Tabella_SQL.AcceptChanges()
                    Finally
                        Connessione_SQL.Close()
                    End Try

                    ' Example for the formula below: one cable of diameter 20 gives 10 × 10 × 3.14
                    ' = 314. With a dimension of 100, the radius is 37.5 and the area is 4415.625.
                    ' Then 314 × 1.2739 / 4415.625 × 100 gives "9.06".
                    Somma_SUPERFICIE_CAVO = CDbl(0)
                    If Tabella_SQL.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        If Tabella_SQL.Tables("TMP_TABLE").Rows(0)(0).ToString <> "" Then
                            Somma_SUPERFICIE_CAVO = Format(Val(Tabella_SQL.Tables("TMP_TABLE").Rows(0)(0)), "0.00")
                        Else
                            Somma_SUPERFICIE_CAVO = "0.00"
                        End If
                    End If

                    'Shield superficial area = 0.75 circumference
                    Riempimento_Percorso = Format(Somma_SUPERFICIE_CAVO * 1.2739 / (CDbl(Dimensione_Percorso) * 0.75 / 2 * (CDbl(Dimensione_Percorso) * 0.75 / 2) * 3.14) * 100, "0.00")
                    Stringa_SQL = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"
                    Dim SQL_Connessione As OleDbConnection
                    SQL_Connessione = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    SQL_Connessione.Open()
                    Try
                        Dim SQL_Comando As OleDbCommand = New OleDbCommand(Stringa_SQL, SQL_Connessione)
                        ' Same positional order as the "P" branch: first the fill, then the route.
                        SQL_Comando.Parameters.AddWithValue("?", CDbl(Riempimento_Percorso))
                        SQL_Comando.Parameters.AddWithValue("?", Percorso)
                        SQL_Comando.ExecuteNonQuery()
                    Finally
                        SQL_Connessione.Close()
                    End Try

                End If
            End If


        Catch ex As Exception
            ' The shared error path starts here. The cursor is reset so that a failed operation
            ' does not leave the wait cursor showing.
            Cursor = Cursors.Default
            ' A StackFrame created with no arguments describes the method it is created in, so the
            ' message names the handler that failed together with the form Name.
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            ' The full text is also put on the clipboard, so the user can paste it elsewhere.
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try
    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        Try
            Close()

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' Saves the grid edits to TABELLA_PERCORSI and then disables this button. If an error occurs,
    ''' the button stays enabled.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Try
            Cursor = Cursors.WaitCursor
            BindingSource1.EndEdit()

            ' GetChanges returns Nothing when no row was added, changed or deleted, so an
            ' unchanged dataset makes no database call.
            If Not IsNothing(BGA_dataset.GetChanges()) Then
                ' With this setting, the rows the adapter writes are marked unchanged, so the next
                ' save does not send them again.
                BGA_dataadapter.AcceptChangesDuringUpdate = True
                BGA_dataadapter.Update(BGA_dataset, "TABELLA_PERCORSI")
                ' The builder's command is assigned after the Update call, so it takes effect only
                ' on later saves.
                BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand
            End If

            ' The grid is refreshed even when there was nothing to save.
            Call Aggiorna_Dati_Griglia()

            ToolStripButton1.Enabled = False
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the grid as a PDF into the project folder. The file is named after ProjectNAME.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        Try

            Cursor = Cursors.WaitCursor

            C1TrueDBGrid1.ExportToPDF(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit management).pdf")
            MsgBox("Export to PDF: " & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit management).pdf successfully completed ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        Try
            Cursor = Cursors.WaitCursor

            ' The Excel file is named after ProjectNAME_ACCDB, not ProjectNAME as in the PDF
            ' export, so the two files can have different base names.
            C1TrueDBGrid1.ExportToExcel(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & " (Project - Cabletray & Conduit management).xls")
            MsgBox("Export to EXCEL: " & My.Settings.ProjectNAME_ACCDB & " (Project - Cabletray & Conduit management).xls successfully completed ...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' ExportTo is called without a path, so the grid's own export routine decides the output. No
    ''' wait cursor is set here.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        Try

            C1TrueDBGrid1.ExportTo()

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' Turns the dropdown filters of every column on or off together, based on the menu's check
    ''' mark.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim Cont As Integer

        Try

            For Cont = 0 To C1TrueDBGrid1.Columns.Count() - 1
                ' The state is read before it is flipped below, so an unchecked item switches the
                ' filters on.
                If ToolStripMenuItem1.Checked = False Then
                    C1TrueDBGrid1.Columns(Cont).FilterDropdown = True
                    C1TrueDBGrid1.Columns(Cont).FilterMultiSelect = True
                Else
                    C1TrueDBGrid1.Columns(Cont).FilterDropdown = False
                    C1TrueDBGrid1.Columns(Cont).FilterMultiSelect = False
                End If
            Next
            ' After the loop, Checked is true exactly when the dropdown filters are on.
            ToolStripMenuItem1.Checked = Not ToolStripMenuItem1.Checked
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' Removes every column filter and reloads the whole table sorted by route.
    ''' </summary>
    Private Sub ViewAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click
        Dim Cont As Integer, Condizione_SQL As String


        Try
            ' DoEvents lets the menu close and the form repaint before the wait cursor and the
            ' database work begin.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' This runs before the filters are cleared and the data reloaded.
            Call Verifica_Modifiche_DataBASE()

            For Cont = 0 To C1TrueDBGrid1.Columns.Count() - 1
                C1TrueDBGrid1.Columns(Cont).FilterText = "" ' Empty field means disable filter.
                ' Clearing FilterApplyText as well as FilterText leaves no filter condition active
                ' on the column.
                C1TrueDBGrid1.Columns(Cont).FilterApplyText = False
            Next


            ' No WHERE clause, so every route is loaded.
            Condizione_SQL = "SELECT * FROM TABELLA_PERCORSI ORDER BY PERCORSO "
            Call Load_DataBASE(Condizione_SQL)
            Call Aggiorna_Dati_Griglia()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every row the grid shows, one at a time, together with the cable assignments of each
    ''' route in TABELLA_RIEMPIMENTI.
    ''' </summary>
    Private Sub DeleteAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllToolStripMenuItem.Click
        Dim Risposta As DialogResult, Cont As Integer, Condizione_SQL As String

        Try

            Application.DoEvents()
            ' The default button is No, so pressing Enter by accident deletes nothing.
            Risposta = MessageBox.Show("Do you want to delete all filtered data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Cursor = Cursors.WaitCursor
            If Risposta = System.Windows.Forms.DialogResult.Yes Then
                ' The loop runs Rows.Count - 1 times. For example, 5 rows in the first split give
                ' 4 passes.
                For Cont = 0 To C1TrueDBGrid1.Splits(0).Rows.Count() - 2
                    ' Each pass takes the current first row, because deleting the previous first
                    ' row moves the next one up.
                    C1TrueDBGrid1.Row = 0
                    Dim Percorso As String = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString()
                    ' The route name is read before Delete because that row is gone afterwards.
                    C1TrueDBGrid1.Delete()
                    ' The save handler is called on every pass, so each deleted route is written
                    ' to the database and the grid is refreshed before its assignments are
                    ' removed.
                    Call ToolStripButton1_Click(sender, e)

                    Dim SQL_Connessione As OleDbConnection
                    Dim Sql_Comando As OleDbCommand

                    ' Removes every TABELLA_RIEMPIMENTI row for the route just deleted. The route
                    ' name is passed as a positional parameter.
                    Condizione_SQL = "DELETE TABELLA_RIEMPIMENTI.PERCORSO, TABELLA_RIEMPIMENTI.* " &
                                        "FROM TABELLA_RIEMPIMENTI " &
                                        "WHERE (((TABELLA_RIEMPIMENTI.PERCORSO)= ?)); "

                    SQL_Connessione = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    SQL_Connessione.Open()
                    Sql_Comando = New OleDbCommand(Condizione_SQL, SQL_Connessione)
                    Sql_Comando.Parameters.AddWithValue("?", Percorso)
                    Sql_Comando.ExecuteNonQuery()
                    SQL_Connessione.Close()
                Next


                ' The grid is refreshed once more after the last pass.
                Call Aggiorna_Dati_Griglia()


                ' Loads the assignments of whichever row is current after the deletions. Single
                ' quotes are doubled for the SQL literal, so O'B becomes O''B.
                Condizione_SQL = "Select * From TABELLA_RIEMPIMENTI WHERE PERCORSO = '" & Replace(C1TrueDBGrid1.Columns("PERCORSO").Value.ToString(), "'", "''") & "' ORDER BY CAVO "
                Call Load_DataBASE_CAVI(Condizione_SQL)

                ' The cursor is reset before the message box, so the user sees a normal pointer
                ' while the message is shown.
                Cursor = Cursors.Default
                MsgBox("All data deleted ... ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pelrerio Info")
            End If

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the detail window beside this one and splits the original width between the two
    ''' windows.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim Counter As Integer, DimensioneW As Integer, DimensioneH As Integer

        Try

            ' If the detail window is already open, the handler returns before anything is
            ' resized, so a second click does not shrink this window again.
            For Counter = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(Counter).Name.ToString = "PRJ_Tabella_PERCORSIevo_ANAG" Then Exit Sub
            Next Counter

            ' The size is read before the resize, and the split below is based on these values.
            DimensioneW = Size.Width
            DimensioneH = Size.Height
            ' The labels keep the pre-split width and height on the form but are hidden from the
            ' toolbar.
            DimW.Text = DimensioneW
            DimW.Visible = False
            DimH.Text = DimensioneH
            DimH.Visible = False

            ' This window keeps 3/5 of its width and the detail window takes the other 2/5 at the
            ' full original height. For example, a width of 1000 gives 600 here and a detail
            ' window of 400 placed 600 to the right of this window's left edge.
            Size = New Size(DimensioneW / 5 * 3, Me.Height)
            ' The detail window gets the same MDI parent, so it opens inside the same container as
            ' this window.
            PRJ_Tabella_PERCORSIevo_ANAG.MdiParent = MdiParent
            PRJ_Tabella_PERCORSIevo_ANAG.Show()

            ' The detail window's left edge is 3/5 of the old width measured from this window's
            ' left edge. The window is shown before being placed, so Location
            ' and Size are applied after Show.
            PRJ_Tabella_PERCORSIevo_ANAG.Location = New Point(Me.Location.X + DimensioneW / 5 * 3, Me.Location.Y)
            ' The divisions give Doubles that are rounded to whole pixels. A width of 1001 gives
            ' 600.6, rounded to 601 for this window, and 400.4, rounded to 400 for the detail
            ' window.
            PRJ_Tabella_PERCORSIevo_ANAG.Size = New Size(DimensioneW / 5 * 2, DimensioneH)

        Catch ex As Exception
            Cursor = Cursors.Default
            Dim st As New StackFrame()
            Dim currentMethodName = st.GetMethod()
            Dim Errore_Rouitine As String
            Errore_Rouitine = ex.Message & vbNewLine & "(" & Name & " - " & currentMethodName.Name & ")"
            MsgBox(Errore_Rouitine, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DalroZo error information ...")
            RegistrazioneEVENTO("Error: " & Errore_Rouitine)
            Clipboard.Clear()
            Clipboard.SetText(Errore_Rouitine)

        End Try


    End Sub
End Class
