' Lets the user review cable-tray routes (TABELLA_PERCORSI) in a C1TrueDBGrid, compute how full
' each route is from the cables assigned to it in TABELLA_RIEMPIMENTI, and save or export the
' grid. Aggiorna_Riferimenti_Percorsi copies the grid's current row into the detail controls and
' fill gauge, and RicercaCaviInViacavi lists the cables on one route. Ricalcolo_Riempimento
' returns a route's fill percentage, while Ricalcolo_Riempimento_Percorso computes the same figure
' and writes it back to the database. Both open a short-lived OleDb connection per query, chosen
' by the same setting. Verifica_Modifiche_DataBASE relies on the class-level adapter, dataset and
' builder to ask before saving pending grid edits.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid

Partial Public Class PRJ_Tabella_RIEMPIMENTIevo_PERCORSI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adapter, dataset and command builder for the TABELLA_PERCORSI table behind BindingSource1.
    ''' Verifica_Modifiche_DataBASE reads and saves through them, so they must be assigned before it
    ''' is called.
    ''' </summary>
    Dim BGA_dataadapter As System.Data.OleDb.OleDbDataAdapter
    Dim BGA_dataset As DataSet
    Dim BGA_builder As System.Data.OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Detail controls for the current route. TextBox1 to TextBox7 hold PERCORSO, CODICE_PERCORSO,
    ''' LUNGHEZZA_PERCORSO, DIMENSIONE_PERCORSO, RIEMPIMENTO_PERCORSO, LIVELLO_PERCORSO and
    ''' TIPO_PERCORSO. PictureBox1 and PictureBox2 mark type P or T, the gauge and Label6 show the
    ''' fill, and ListBox1 lists the route's cables.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1LinearGauge2 As C1.Win.C1Gauge.C1LinearGauge
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox


    ''' <summary>
    ''' Asks the user whether to save when the routes dataset holds uncommitted edits, and pushes
    ''' them to the database through BGA_dataadapter if the answer is Yes. Answering No leaves the
    ''' changes pending in the dataset.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE()
        Try
            ' Lets queued UI messages run first, so an edit still in progress in the grid is
            ' processed before the change check.
            System.Windows.Forms.Application.DoEvents()

            ' Commits the row currently being edited into the dataset; without this, an edit in
            ' progress would not appear in GetChanges.
            BindingSource1.EndEdit()
            ' GetChanges returns Nothing when no row is added, modified or deleted, so the prompt
            ' appears only when there is something to save.
            If Not (IsNothing(BGA_dataset.GetChanges)) Then
                Dim STR_TMP As String = "The CABLETAY database has been modified, do you want to save it ? "
                If MessageBox.Show(STR_TMP, "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' With this set, each saved row is marked unchanged after the update succeeds,
                    ' so a later call does not prompt again for the same edits.
                    BGA_dataadapter.AcceptChangesDuringUpdate = True
                    ' Only the TABELLA_PERCORSI table of the dataset is written; the adapter
                    ' issues the insert, update and delete commands for each changed row.
                    BGA_dataadapter.Update(BGA_dataset, "TABELLA_PERCORSI")
                    BGA_dataadapter.UpdateCommand = BGA_builder.GetUpdateCommand()

                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' A StackFrame built here describes the current method, so the message ends with
            ' "(form name - method name)". The text is shown, logged through BGA_Event_MANAGEMENT
            ' and placed on the clipboard so the user can paste it.
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName = sf.GetMethod
            Dim MESSAGGIO_ERRORE As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MESSAGGIO_ERRORE, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MESSAGGIO_ERRORE)
            Clipboard.Clear()
            Clipboard.SetText(MESSAGGIO_ERRORE)
        End Try

    End Sub


    ''' <summary>
    ''' Fills ListBox1 with the CAVO value of every TABELLA_RIEMPIMENTI row whose PERCORSO equals
    ''' the given route, sorted by CAVO, and selects the first entry. The list is cleared first, so
    ''' a route with no cables leaves it empty and unselected.
    ''' </summary>
    Public Sub RicercaCaviInViacavi(ByVal Percorso As String)
        Dim MyOleDbConnection As OleDbConnection = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor


            ' The single "?" is an OleDb positional placeholder, filled by the one parameter added
            ' below.
            Dim STR_TMP As String = "SELECT * FROM TABELLA_RIEMPIMENTI WHERE(((TABELLA_RIEMPIMENTI.PERCORSO) =  ? )) ORDER BY " + "CAVO" + "; "

            ' The setting chooses between two connection strings; every query in this form repeats
            ' the same choice, so the fill data always comes from the same source.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
            Else
                MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
            End If
            MyOleDbConnection.Open()
            Dim Dataset1 As DataSet = New DataSet
            Dim MyOleDbDataAdapter As New System.Data.OleDb.OleDbDataAdapter(STR_TMP, MyOleDbConnection)
            ' A Nothing route is sent as an empty string, so the query simply finds no rows
            ' instead of failing on a null parameter.
            MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(Percorso, ""))
            MyOleDbDataAdapter.Fill(Dataset1, "TMP_TABLE")
            ListBox1.Items.Clear()
            ' Count - 1 <> -1 is true only when at least one row came back.
            If Dataset1.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                For index_count As Integer = 0 To Dataset1.Tables("TMP_TABLE").Rows.Count - 1

                    ListBox1.Items.Add(Dataset1.Tables("TMP_TABLE").Rows(index_count).Item("CAVO").ToString)
                Next
                ' Selecting index 0 guarantees a selected cable whenever the list is not empty.
                ListBox1.SelectedIndex = 0
            End If
            MyOleDbConnection.Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The connection is still Nothing if creating it failed, so it is closed only when it
            ' exists.
            If MyOleDbConnection IsNot Nothing Then MyOleDbConnection.Close()
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName = sf.GetMethod
            Dim MESSAGGIO_ERRORE As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MESSAGGIO_ERRORE, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MESSAGGIO_ERRORE)
            Clipboard.Clear()
            Clipboard.SetText(MESSAGGIO_ERRORE)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the route's fill percentage as two-decimal text, or 0 when the route is skipped or
    ''' anything throws. The result is declared without a type, so it is returned as Object.
    ''' Riempimento_Percorso is not read. The dimension and length strings are converted implicitly
    ''' where they are used in arithmetic.
    ''' </summary>
    Public Function Ricalcolo_Riempimento(ByVal Percorso As String, ByVal Riempimento_Percorso As String, ByVal Tipo_Percorso As String, ByVal Dimensione_Percorso As String, ByVal Lunghezza_Percorso As String, ByVal Livello_Percorso As String)
        Try

            ' A level of "-" means no fill is computed and 0 is returned without a message. A
            ' Nothing level throws here, and the Catch also returns 0.
            If Livello_Percorso.ToString = "-" Then
                Return 0
            End If

            ' Only the exact text "0" is caught here; a value such as "0.0" passes this check.
            If Dimensione_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") dimension not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Return 0
            End If

            If Lunghezza_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") length not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Return 0
            End If




            ' An empty route, type, dimension or length skips both branches and falls through to
            ' Return 0. A type other than exactly "P" or "T" (the comparison is case-sensitive)
            ' also ends there.
            If (Percorso <> "" And Tipo_Percorso <> "" And Dimensione_Percorso <> "" And Lunghezza_Percorso <> "") Then
                If Tipo_Percorso = "P" Then
                    ' Type P: sums DIAMETRO_CAVO of every cable on the route. With the LEFT JOIN,
                    ' a cable missing from TABELLA_CAVI adds Null, which Sum ignores.
                    Dim STR_TMP As String = "SELECT Sum(TABELLA_CAVI.DIAMETRO_CAVO) AS SommaDiDIAMETRO_CAVO FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"

                    Dim MyOleDbConnection As OleDbConnection
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    MyOleDbConnection.Open()
                    Dim Dataset1 As DataSet = New DataSet
                    Dim MyOleDbDataAdapter As New System.Data.OleDb.OleDbDataAdapter(STR_TMP, MyOleDbConnection)
                    MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("?", Percorso)
                    ' Finally closes the connection even when Fill throws; the exception then
                    ' reaches the outer Catch and the function returns 0.
                    Try
                        MyOleDbDataAdapter.Fill(Dataset1, "TMP_TABLE")
                        Dataset1.AcceptChanges()
                    Finally
                        MyOleDbConnection.Close()
                    End Try
                    Dim Somma_Riempimento As Double = 0
                    ' No row comes back when the route has no cables, and a Null sum reads as
                    ' empty text. In both cases the sum stays 0 and the result is 0.00.
                    If Dataset1.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        If Dataset1.Tables("TMP_TABLE").Rows(0).Item(0).ToString <> "" Then
                            ' Val takes the leading number, and Format rounds it to two decimals
                            ' as text before it is converted back into the Double.
                            Somma_Riempimento = Format(Val(Dataset1.Tables("TMP_TABLE").Rows(0).Item(0)), "0.00")
                        Else
                            Somma_Riempimento = "0.00"
                        End If
                    End If
                    ' Sum of diameters as a percentage of the tray dimension; for example, cables
                    ' of 10, 20 and 30 in a dimension of 300 give 60 / 300 * 100 = "20.00".
                    Return Format(((Somma_Riempimento / Dimensione_Percorso) * 100), "0.00")
                End If


                If Tipo_Percorso = "T" Then
                    ' Type T: sums each cable's cross-section (DIAMETRO_CAVO / 2)² × 3.14 over the
                    ' route.
                    Dim STR_TMP As String = "SELECT Sum(([DIAMETRO_CAVO]/2)*([DIAMETRO_CAVO]/2)*3.14) AS SommaDiSUPERFICI_CAVO  FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"

                    Dim MyOleDbConnection As OleDbConnection
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If

                    MyOleDbConnection.Open()
                    Dim Dataset1 As DataSet = New DataSet
                    Dim MyOleDbDataAdapter As New System.Data.OleDb.OleDbDataAdapter(STR_TMP, MyOleDbConnection)
                    MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("?", Percorso)
                    Try
                        MyOleDbDataAdapter.Fill(Dataset1, "TMP_TABLE")
                        Dataset1.AcceptChanges()
                    Finally
                        MyOleDbConnection.Close()
                    End Try

                    Dim Somma_Riempimento As Double = 0
                    If Dataset1.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        If Dataset1.Tables("TMP_TABLE").Rows(0).Item(0).ToString <> "" Then

                            Somma_Riempimento = Format(Val(Dataset1.Tables("TMP_TABLE").Rows(0).Item(0)), "0.00")
                        Else
                            Somma_Riempimento = "0.00"
                        End If
                    End If


                    ' Scaled cable area over the area of a circle of diameter 0.75 × dimension.
                    ' For example, one cable of diameter 10 gives 78.5 × 1.2739 ≈ 100.0; a
                    ' dimension of 40 gives (30 / 2)² × 3.14 = 706.5; and 100.0 / 706.5 × 100 ≈
                    ' "14.15".
                    Return Format(((Somma_Riempimento * 1.2739) / ((((Dimensione_Percorso * 0.75) / 2) * ((Dimensione_Percorso * 0.75) / 2) * 3.14))) * 100, "0.00")

                End If

            End If
            Return 0
        Catch ex As Exception
            ' Any error is swallowed and returns 0, with no message, unlike the other methods
            ' here.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Performs the same checks and fill formulas as Ricalcolo_Riempimento, but stores the result
    ''' in TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO for that route instead of returning it. Validation
    ''' problems show a message; other errors go to the shared error report.
    ''' </summary>
    Public Sub Ricalcolo_Riempimento_Percorso(ByVal Percorso As String, ByVal Riempimento_Percorso As String, ByVal Tipo_Percorso As String, ByVal Dimensione_Percorso As String, ByVal Lunghezza_Percorso As String, ByVal Livello_Percorso As String)
        Try

            If Livello_Percorso.ToString = "-" Then
                Exit Sub
            End If

            If Dimensione_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") dimension not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If

            If Lunghezza_Percorso = "0" Then
                MsgBox("Cabletray (" & Percorso & ") length not correct for filling recalculation ...", MsgBoxStyle.Critical, "Pelrerio Info")
                Exit Sub
            End If

            If (Percorso <> "" And Tipo_Percorso <> "" And Dimensione_Percorso <> "" And Lunghezza_Percorso <> "") Then
                If Tipo_Percorso = "P" Then
                    Dim STR_TMP As String = "SELECT Sum(TABELLA_CAVI.DIAMETRO_CAVO) AS SommaDiDIAMETRO_CAVO FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"

                    Dim MyOleDbConnection As OleDbConnection
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    MyOleDbConnection.Open()
                    Dim Dataset1 As DataSet = New DataSet
                    Dim MyOleDbDataAdapter As New System.Data.OleDb.OleDbDataAdapter(STR_TMP, MyOleDbConnection)
                    MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("?", Percorso)
                    Try
                        MyOleDbDataAdapter.Fill(Dataset1, "TMP_TABLE")
                        Dataset1.AcceptChanges()
                    Finally
                        MyOleDbConnection.Close()
                    End Try
                    Dim Somma_Riempimento As Double = 0
                    If Dataset1.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        If Dataset1.Tables("TMP_TABLE").Rows(0).Item(0).ToString <> "" Then
                            Somma_Riempimento = Format(Val(Dataset1.Tables("TMP_TABLE").Rows(0).Item(0)), "0.00")
                        Else
                            Somma_Riempimento = "0.00"
                        End If
                    End If
                    ' The result goes into the ByVal parameter, which acts only as a local here;
                    ' the caller's variable is unchanged and the value reaches only the database.
                    Riempimento_Percorso = Format(((Somma_Riempimento / Dimensione_Percorso) * 100), "0.00")

                    ' OleDb matches "?" by position, so the fill value must be added before the
                    ' route, as the two AddWithValue calls below do.
                    Dim STR_tmp_1 As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"
                    Dim MyOleDbConnection_1 As OleDbConnection = Nothing
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyOleDbConnection_1 = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        MyOleDbConnection_1 = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    ' A second connection is opened only after the read connection has been
                    ' closed; the Finally closes it even when the update fails.
                    MyOleDbConnection_1.Open()
                    Try
                        Dim command_1 As New OleDbCommand(STR_tmp_1, MyOleDbConnection_1)
                        ' CDbl turns the two-decimal text back into a number, so the column
                        ' receives a numeric value rather than text.
                        command_1.Parameters.AddWithValue("?", CDbl(Riempimento_Percorso))
                        command_1.Parameters.AddWithValue("?", Percorso)
                        command_1.ExecuteNonQuery()
                    Finally
                        MyOleDbConnection_1.Close()
                    End Try
                End If


                If Tipo_Percorso = "T" Then
                    Dim STR_TMP As String = "SELECT Sum(([DIAMETRO_CAVO]/2)*([DIAMETRO_CAVO]/2)*3.14) AS SommaDiSUPERFICI_CAVO  FROM TABELLA_RIEMPIMENTI LEFT JOIN TABELLA_CAVI ON TABELLA_RIEMPIMENTI.CAVO = TABELLA_CAVI.CAVO GROUP BY TABELLA_RIEMPIMENTI.PERCORSO HAVING (((TABELLA_RIEMPIMENTI.PERCORSO)=?));"

                    Dim MyOleDbConnection As OleDbConnection
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        MyOleDbConnection = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If

                    MyOleDbConnection.Open()
                    Dim Dataset1 As DataSet = New DataSet
                    Dim MyOleDbDataAdapter As New System.Data.OleDb.OleDbDataAdapter(STR_TMP, MyOleDbConnection)
                    MyOleDbDataAdapter.SelectCommand.Parameters.AddWithValue("?", Percorso)
                    Try
                        MyOleDbDataAdapter.Fill(Dataset1, "TMP_TABLE")
                        Dataset1.AcceptChanges()
                    Finally
                        MyOleDbConnection.Close()
                    End Try

                    Dim Somma_Riempimento As Double = 0
                    If Dataset1.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                        If Dataset1.Tables("TMP_TABLE").Rows(0).Item(0).ToString <> "" Then

                            Somma_Riempimento = Format(Val(Dataset1.Tables("TMP_TABLE").Rows(0).Item(0)), "0.00")
                        Else
                            Somma_Riempimento = "0.00"
                        End If
                    End If


                    ' Same area-based formula as the T branch of Ricalcolo_Riempimento; see the
                    ' worked example there.
                    Riempimento_Percorso = Format(((Somma_Riempimento * 1.2739) / ((((Dimensione_Percorso * 0.75) / 2) * ((Dimensione_Percorso * 0.75) / 2) * 3.14))) * 100, "0.00")

                    Dim STR_tmp_1 As String = "UPDATE TABELLA_PERCORSI SET TABELLA_PERCORSI.RIEMPIMENTO_PERCORSO = ? WHERE (((TABELLA_PERCORSI.PERCORSO)=?));"

                    Dim MyOleDbConnection_1 As OleDbConnection = Nothing
                    If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                        MyOleDbConnection_1 = New OleDbConnection(My.Settings.BGA_PRJ_strConn_LocalFILLING)
                    Else
                        MyOleDbConnection_1 = New OleDbConnection(My.Settings.BGA_PRJ_strConn)
                    End If
                    MyOleDbConnection_1.Open()
                    Try
                        Dim command_1 As New OleDbCommand(STR_tmp_1, MyOleDbConnection_1)
                        command_1.Parameters.AddWithValue("?", CDbl(Riempimento_Percorso))
                        command_1.Parameters.AddWithValue("?", Percorso)
                        command_1.ExecuteNonQuery()
                    Finally
                        MyOleDbConnection_1.Close()
                    End Try
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName = sf.GetMethod
            Dim MESSAGGIO_ERRORE As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MESSAGGIO_ERRORE, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MESSAGGIO_ERRORE)
            Clipboard.Clear()
            Clipboard.SetText(MESSAGGIO_ERRORE)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the grid's current route in the detail text boxes, marks its type with a picture
    ''' border, and sets the gauge and Label6 to its fill percentage, clamped to the range 0 to 100.
    ''' </summary>
    Public Sub Aggiorna_Riferimenti_Percorsi()
        Try
            ' Lets pending UI messages run so the grid's current row has settled before its values
            ' are read.
            System.Windows.Forms.Application.DoEvents()

            ' The text boxes and type marker are updated only when the binding source has at least
            ' one row; otherwise they keep their previous contents.
            If (BindingSource1.Count - 1) <> -1 Then
                TextBox1.Text = C1TrueDBGrid1.Columns("PERCORSO").Value.ToString
                TextBox2.Text = C1TrueDBGrid1.Columns("CODICE_PERCORSO").Value.ToString
                TextBox3.Text = C1TrueDBGrid1.Columns("LUNGHEZZA_PERCORSO").Value.ToString
                TextBox4.Text = C1TrueDBGrid1.Columns("DIMENSIONE_PERCORSO").Value.ToString
                TextBox5.Text = C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString + " %"
                TextBox6.Text = C1TrueDBGrid1.Columns("LIVELLO_PERCORSO").Value.ToString
                TextBox7.Text = C1TrueDBGrid1.Columns("TIPO_PERCORSO").Value.ToString
                ' ToUpper lets a lower-case "p" or "t" match. Any other type leaves both borders
                ' as they were.
                If TextBox7.Text.ToUpper = "P" Then
                    PictureBox1.BorderStyle = BorderStyle.FixedSingle
                    PictureBox2.BorderStyle = BorderStyle.None
                ElseIf TextBox7.Text.ToUpper = "T" Then
                    PictureBox1.BorderStyle = BorderStyle.None
                    PictureBox2.BorderStyle = BorderStyle.FixedSingle
                End If
                ' Val yields 0 for non-numeric text. The block below assigns the gauge again in
                ' every branch.
                C1LinearGauge2.Value = Val(C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString)
            End If

            ' Clamps the gauge and label: for example, 135.5 shows 100 and "100%", 42.5 shows 42.5
            ' and "42.5%", -3 shows 0 and "0%", and an empty value shows 0. This block runs even
            ' when the binding source is empty.
            If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString <> "" Then
                If C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value > 100 Then
                    C1LinearGauge2.Value = 100
                    Label6.Text = "Cabletray filling" & vbCrLf & "100%"
                ElseIf (C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value >= 0) And (C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value <= 100) Then
                    C1LinearGauge2.Value = C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value
                    Label6.Text = "Cabletray filling" & vbCrLf & C1TrueDBGrid1.Columns("RIEMPIMENTO_PERCORSO").Value.ToString + "%"
                Else
                    C1LinearGauge2.Value = 0
                    Label6.Text = "Cabletray filling" & vbCrLf & "0%"
                End If
            Else
                C1LinearGauge2.Value = 0
                Label6.Text = "Cabletray filling" & vbCrLf & "0%"
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim sf As StackFrame = New StackFrame
            Dim currentMethodName = sf.GetMethod
            Dim MESSAGGIO_ERRORE As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MESSAGGIO_ERRORE, MsgBoxStyle.Critical, "DalroZo error information ...")
            BGA_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MESSAGGIO_ERRORE)
            Clipboard.Clear()
            Clipboard.SetText(MESSAGGIO_ERRORE)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the rows of split 0 in order and stops at the first row whose column 0 text equals the
    ''' search text in upper case. It returns that row index, or -1 if reading the grid throws.
    ''' </summary>
    Private Function Ricerca_STRINGA_C1GRID(ByVal Stringa_C1GRID As String)
        Try

            ' NUM_Record is the last row index, so the loop condition compares against the row
            ' count.
            Dim NUM_Record As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim Index_x As Integer = 0
            While Index_x <> NUM_Record + 1
                ' Only the search text is upper-cased, so a cell containing lower-case letters
                ' never matches.
                If C1TrueDBGrid1(Index_x, 0).ToString = Stringa_C1GRID.ToUpper Then
                    Exit While
                End If
                Index_x = Index_x + 1
            End While
            If Index_x <> -1 Then
                Return Index_x
            Else
                Return -1
            End If
        Catch ex As Exception
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the index of the first grid row whose PERCORSO equals the given route, ignoring
    ''' case. It returns -1 for an empty grid, when no row matches, or on any error, so callers can
    ''' test for -1.
    ''' </summary>
    Public Function Ricerca_PERCORSO(ByVal PERCORSO As String)
        Try
            Dim NUM_Record As Integer = C1TrueDBGrid1.Splits(0).Rows.Count - 1
            Dim Index_x As Integer = 0
            If NUM_Record = -1 Then
                Return -1
            End If
            Do While Index_x <= NUM_Record
                If C1TrueDBGrid1(Index_x, "PERCORSO").ToString.ToUpper = PERCORSO.ToUpper Then
                    Return Index_x
                End If
                Index_x = Index_x + 1
            Loop
            Return -1
        Catch ex As Exception
            ' Errors are not reported; the cursor is reset and -1 is returned.
            Me.Cursor = Cursors.Default
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Me.Close()
        Catch ex As Exception
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid as a PDF into the project folder, named after the project plus " (Project -
    ''' Cabletray &amp; Conduit).pdf". The wait cursor is reset on both success and failure.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            C1TrueDBGrid1.ExportToPDF(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit).pdf")
            MsgBox("Export to PDF: " & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit).pdf successfully completed ...", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid with the same naming rule as the PDF export, but as an .xls file.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            C1TrueDBGrid1.ExportToExcel(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit).xls")
            MsgBox("Export to EXCEL: " & My.Settings.ProjectNAME & " (Project - Cabletray & Conduit).xls successfully completed ...", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the grid's ExportTo with no arguments, leaving the format and destination to the grid;
    ''' any error is shown and copied to the clipboard.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Try
            C1TrueDBGrid1.ExportTo()
        Catch ex As Exception
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
