''' <summary>
''' Lets the user split one project into two by sharing its panels (the distinct QUADRO_RIFERIMENTO
''' values of TABELLA_CAVI) between two lists, then producing two trimmed copies of the project
''' files. Load and Button2 read the panel names from the project's Access database into ListBox1.
''' Drag and drop moves selected names between ListBox1 and ListBox2, and the Origine_DATI field
''' records which list the drag began in. Button1 copies the .dan and .accdb files to _(Split_1of2)
''' and _(Split_2of2) names, removes from the first database every panel in ListBox2 and from the
''' second every panel in ListBox1, deleting fill rows before cable rows, and empties NETWORK_USERS
''' in both. Each handler reports failures through the same catch pattern: a message box, clipboard
''' text and a RegistrazioneEVENTO call.
''' </summary>
Public Class PRJ_Split_PROJECT
    ''' <summary>
    ''' Set to "LISTBOX1" or "LISTBOX2" on MouseDown of that list and read by the DragDrop handlers,
    ''' so a drop acts only when it comes from the other list; dropping back onto the source list
    ''' changes nothing.
    ''' </summary>
    Dim Origine_DATI As String

    ''' <summary>
    ''' Closes the form without splitting anything.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts every distinct panel name into ListBox1, so at start all panels belong to the first
    ''' split and ListBox2 is empty.
    ''' </summary>
    Private Sub PRJ_Join_PROJECT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            StartUP_Label.Visible = False
            ' The label is hidden but still holds the time the form was loaded.
            StartUP_Label.Text = Date.Now.ToString

            TextBox1.Text = My.Settings.ProjectNAME

            'Riempio la lista dei QUADRI ************************************************************************************************
            Dim stringa_di_connessione_ACCESS As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""
            ' DoEvents lets pending UI messages, such as painting the form, run before the
            ' blocking database open.
            System.Windows.Forms.Application.DoEvents()
            ' DISTINCT with ORDER BY gives each panel once, in ascending order, so no name appears
            ' twice in the list.
            Dim stringa_sql As String = "SELECT DISTINCT QUADRO_RIFERIMENTO FROM TABELLA_CAVI ORDER BY QUADRO_RIFERIMENTO ASC "
            Dim Connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
            Connessione.Open()
            Dim DataSet1 As New System.Data.DataSet
            Dim Data_Adapter_COMBO_QUAD As New System.Data.OleDb.OleDbDataAdapter(stringa_sql, Connessione)
            ' Fill copies the rows into an in-memory table named TABELLA_CAVI, which is why the
            ' connection can be closed straight after.
            Data_Adapter_COMBO_QUAD.Fill(DataSet1, "TABELLA_CAVI")
            Connessione.Close()

            ListBox1.Items.Clear()
            ' Count - 1 <> -1 holds when at least one row came back; with zero rows the list
            ' simply stays empty.
            If DataSet1.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                For i = 0 To DataSet1.Tables("TABELLA_CAVI").Rows.Count - 1
                    ListBox1.Items.Add(DataSet1.Tables("TABELLA_CAVI").Rows(i).Item("QUADRO_RIFERIMENTO").ToString)
                Next
            End If
            'Fine riempimento della lista dei QUADRI ************************************************************************************************

        Catch ex As Exception

            Me.Cursor = Cursors.Default

            Clipboard.Clear()
            ' StackFrame(0) is the frame of the method running this catch, so Errore.Name is this
            ' handler's own name, shown in brackets after the form name.
            Dim Errore As System.Reflection.MethodBase = New System.Diagnostics.StackFrame(0).GetMethod
            Dim info As String = ex.Message & vbCrLf & "(" & Me.Name + " - " + Errore.Name & ")"
            ' The text goes to the clipboard as well as the message box so the user can paste the
            ' exact error.
            Clipboard.SetText(info)
            MsgBox(info, MsgBoxStyle.Critical, "DalroZo error information ...")

            'TRACCIA L'EVENTO
            RegistrazioneEVENTO("Error: " & info)

        End Try
    End Sub

    ''' <summary>
    ''' Resets the split: clears both lists and reloads every panel into ListBox1, undoing all
    ''' moves, with the same query and empty-result test as Load.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try

            ListBox1.Items.Clear()
            ListBox2.Items.Clear()

            'Riempio la lista dei QUADRI ************************************************************************************************
            Dim stringa_di_connessione_ACCESS As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME_ACCDB & ";Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""
            System.Windows.Forms.Application.DoEvents()
            Dim stringa_sql As String = "SELECT DISTINCT QUADRO_RIFERIMENTO FROM TABELLA_CAVI ORDER BY QUADRO_RIFERIMENTO ASC "
            Dim Connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
            Connessione.Open()
            Dim DataSet1 As New System.Data.DataSet
            Dim Data_Adapter_COMBO_QUAD As New System.Data.OleDb.OleDbDataAdapter(stringa_sql, Connessione)
            Data_Adapter_COMBO_QUAD.Fill(DataSet1, "TABELLA_CAVI")
            Connessione.Close()

            ListBox1.Items.Clear()
            If DataSet1.Tables("TABELLA_CAVI").Rows.Count - 1 <> -1 Then
                For i = 0 To DataSet1.Tables("TABELLA_CAVI").Rows.Count - 1
                    ListBox1.Items.Add(DataSet1.Tables("TABELLA_CAVI").Rows(i).Item("QUADRO_RIFERIMENTO").ToString)
                Next
            End If
            'Fine riempimento della lista dei QUADRI ************************************************************************************************


        Catch ex As Exception

            Me.Cursor = Cursors.Default

            Clipboard.Clear()
            Dim Errore As System.Reflection.MethodBase = New System.Diagnostics.StackFrame(0).GetMethod
            Dim info As String = ex.Message & vbCrLf & "(" & Me.Name + " - " + Errore.Name & ")"
            Clipboard.SetText(info)
            MsgBox(info, MsgBoxStyle.Critical, "DalroZo error information ...")

            'TRACCIA L'EVENTO
            RegistrazioneEVENTO("Error: " & info)

        End Try
    End Sub

    ''' <summary>
    ''' Example: panels A, B, C with C dragged to ListBox2. The 1of2 copy loses C and keeps A and B;
    ''' the 2of2 copy loses A and B and keeps C.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            ' The wait cursor stays until the success message or until the catch restores it.
            Me.Cursor = Cursors.WaitCursor

            'FACCIO LA COPIA DEI FILE DI PROGETTO
            System.IO.File.Copy(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & ".dan", My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "_(Split_1of2).dan")
            'FACCIO LA COPIA DEI FILE DI PROGETTO
            System.IO.File.Copy(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & ".dan", My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "_(Split_2of2).dan")

            'FACCIO LA COPIA DEI FILE ACCESS
            System.IO.File.Copy(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & ".accdb", My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "_(Split_1of2).accdb")
            'FACCIO LA COPIA DEI FILE ACCESS
            System.IO.File.Copy(My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & ".accdb", My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "_(Split_2of2).accdb")

            ' The same names as the copies above, so they open those files on any file system.
            Dim SorgenteACCESS_1of2 As String
            SorgenteACCESS_1of2 = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "_(Split_1of2).accdb"

            Dim SorgenteACCESS_2of2 As String
            SorgenteACCESS_2of2 = My.Settings.ProjectNAME_FOLDER & "\" & My.Settings.ProjectNAME & "_(Split_2of2).accdb"

            'ELIMINO I DATI SUL DB NUOVO1
            Dim stringa_sql As String
            stringa_sql = Nothing

            Dim stringa_di_connessione_ACCESS As String
            stringa_di_connessione_ACCESS = Nothing

            Dim Connessione As Data.OleDb.OleDbConnection
            Connessione = Nothing
            '*******************************************

            'CANCELLO I RIEMPIMENTI PER IL DB NUOVO1
            '*******************************************
            For t = 0 To ListBox2.Items.Count - 1
                ' The join selects the fill rows whose CAVO belongs to a cable of the given panel.
                ' It must run before the cables are deleted: once those TABELLA_CAVI rows are gone
                ' the join matches nothing and the fill rows would remain. In OLE DB the ? is
                ' positional, so the "@QUADRO" name only labels the single parameter.
                stringa_sql = "DELETE TABELLA_CAVI.QUADRO_RIFERIMENTO, TABELLA_RIEMPIMENTI.* FROM TABELLA_CAVI INNER JOIN TABELLA_RIEMPIMENTI ON TABELLA_CAVI.CAVO = TABELLA_RIEMPIMENTI.CAVO WHERE (((TABELLA_CAVI.QUADRO_RIFERIMENTO)=?));"
                '- definisco la stringa di connessione
                Clipboard.SetText(stringa_sql)
                ' Targets the 1of2 copy; a new connection is opened and closed for each panel
                ' name.
                stringa_di_connessione_ACCESS = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SorgenteACCESS_1of2 & ";" & "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""

                '- apre la connessione al database
                Connessione = New Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
                Connessione.Open()
                Dim objcmd As New Data.OleDb.OleDbCommand(stringa_sql, Connessione)
                ' Names come from ListBox2, so panels moved to the second list are removed from
                ' the first copy.
                objcmd.Parameters.AddWithValue("@QUADRO", ListBox2.Items.Item(t).ToString)

                '- eseguo la query contenuta in stringa sql
                objcmd.ExecuteNonQuery()
                Connessione.Close()
            Next
            '*******************************************

            'CANCELLO I CAVI DEI QUADRI NON UTILIZZATI PER IL DB NUOVO1
            '*******************************************
            For t = 0 To ListBox2.Items.Count - 1
                ' A second pass over the same ListBox2 names removes the cable rows themselves
                ' from the 1of2 copy.
                stringa_sql = "DELETE * FROM TABELLA_CAVI WHERE QUADRO_RIFERIMENTO = ?; "
                '- definisco la stringa di connessione
                stringa_di_connessione_ACCESS = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SorgenteACCESS_1of2 & ";" & "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""

                '- apre la connessione al database
                Connessione = New Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
                Connessione.Open()
                Dim objcmd As New Data.OleDb.OleDbCommand(stringa_sql, Connessione)
                objcmd.Parameters.AddWithValue("@QUADRO", ListBox2.Items.Item(t).ToString)

                '- eseguo la query contenuta in stringa sql
                objcmd.ExecuteNonQuery()
                Connessione.Close()
            Next
            '*******************************************

            'ELIMINO I DATI SUL DB NUOVO2
            stringa_sql = Nothing
            stringa_di_connessione_ACCESS = Nothing
            Connessione = Nothing
            '*******************************************


            'CANCELLO I RIEMPIMENTI PER IL DB NUOVO2
            '*******************************************

            'CANCELLO I QUADRI NON SELEZIONATI
            For t = 0 To ListBox1.Items.Count - 1
                ' For the 2of2 copy the lists swap roles: names still in ListBox1 are removed, so
                ' this copy keeps only the panels dragged to ListBox2. Fills again go before
                ' cables.
                stringa_sql = "DELETE TABELLA_CAVI.QUADRO_RIFERIMENTO, TABELLA_RIEMPIMENTI.* FROM TABELLA_CAVI INNER JOIN TABELLA_RIEMPIMENTI ON TABELLA_CAVI.CAVO = TABELLA_RIEMPIMENTI.CAVO WHERE (((TABELLA_CAVI.QUADRO_RIFERIMENTO)=?));"
                '- definisco la stringa di connessione
                stringa_di_connessione_ACCESS = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SorgenteACCESS_2of2 & ";" & "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""

                '- apre la connessione al database
                Connessione = New Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
                Connessione.Open()
                Dim objcmd As New Data.OleDb.OleDbCommand(stringa_sql, Connessione)
                objcmd.Parameters.AddWithValue("@QUADRO", ListBox1.Items.Item(t).ToString)

                '- eseguo la query contenuta in stringa sql
                objcmd.ExecuteNonQuery()
                Connessione.Close()
            Next
            '*******************************************

            'CANCELLO I CAVI DEI QUADRI NON UTILIZZATI PER IL DB NUOVO2
            '*******************************************
            For t = 0 To ListBox1.Items.Count - 1
                ' If ListBox1 is empty this loop does nothing and the 2of2 copy keeps every cable;
                ' if ListBox2 is empty the 1of2 copy keeps everything and this loop strips every
                ' cable from the 2of2 copy.
                stringa_sql = "DELETE * FROM TABELLA_CAVI WHERE QUADRO_RIFERIMENTO = ?; "

                '- definisco la stringa di connessione
                stringa_di_connessione_ACCESS = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SorgenteACCESS_2of2 & ";" & "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""

                '- apre la connessione al database
                Connessione = New Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
                Connessione.Open()
                Dim objcmd As New Data.OleDb.OleDbCommand(stringa_sql, Connessione)
                objcmd.Parameters.AddWithValue("@QUADRO", ListBox1.Items.Item(t).ToString)

                '- eseguo la query contenuta in stringa sql
                objcmd.ExecuteNonQuery()
                Connessione.Close()
            Next
            '*******************************************

            'PULISCO LA TABELLA NETWORK_USERS
            'ELIMINO I DATI SUL DB NUOVO1
            stringa_sql = "DELETE * FROM NETWORK_USERS; "

            '- definisco la stringa di connessione
            stringa_di_connessione_ACCESS = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SorgenteACCESS_1of2 & ";" & "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""

            '- apre la connessione al database
            Connessione = New Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
            ' NETWORK_USERS is not filtered by panel; the whole table is emptied in the 1of2 copy,
            ' and the block below does the same in the 2of2 copy.
            Connessione.Open()
            Dim objcmd2 As New Data.OleDb.OleDbCommand(stringa_sql, Connessione)

            '- eseguo la query contenuta in stringa sql
            objcmd2.ExecuteNonQuery()
            Connessione.Close()
            '*******************************************
            'ELIMINO I DATI SUL DB NUOVO2
            stringa_sql = "DELETE * FROM NETWORK_USERS; "

            '- definisco la stringa di connessione
            stringa_di_connessione_ACCESS = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SorgenteACCESS_2of2 & ";" & "Jet OLEDB:Database Password=" & My.Settings.ProjectNAME_ACCDB_PASS & ""

            '- apre la connessione al database
            Connessione = New Data.OleDb.OleDbConnection(stringa_di_connessione_ACCESS)
            Connessione.Open()
            Dim objcmd3 As New Data.OleDb.OleDbCommand(stringa_sql, Connessione)

            '- eseguo la query contenuta in stringa sql
            objcmd3.ExecuteNonQuery()
            Connessione.Close()
            '*******************************************

            Me.Cursor = Cursors.Default

            ' Reached only when all four copies and every delete succeeded.
            MsgBox("Splitter function successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")

        Catch ex As Exception

            ' Restores the cursor here because the wait cursor set at the start would otherwise
            ' stay after an error.
            Me.Cursor = Cursors.Default

            Clipboard.Clear()
            Dim Errore As System.Reflection.MethodBase = New System.Diagnostics.StackFrame(0).GetMethod
            Dim info As String = ex.Message & vbCrLf & "(" & Me.Name + " - " + Errore.Name & ")"
            Clipboard.SetText(info)
            MsgBox(info, MsgBoxStyle.Critical, "DalroZo error information ...")

            'TRACCIA L'EVENTO
            RegistrazioneEVENTO("Error: " & info)

        End Try

    End Sub

    ''' <summary>
    ''' Each mouse press in ListBox1 starts a drag that carries its current SelectedItems
    ''' collection. DoDragDrop returns only when the drag ends.
    ''' </summary>
    Private Sub ListBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDown

        Origine_DATI = "LISTBOX1"
        ListBox1.DoDragDrop(ListBox1.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub ListBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox2.MouseDown

        Origine_DATI = "LISTBOX2"
        ListBox2.DoDragDrop(ListBox2.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub ListBox1_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox1.DragDrop

        If (Origine_DATI = "LISTBOX2") Then

            ' The dragged data is ListBox2's SelectedObjectCollection; each selected item is added
            ' to ListBox1.
            For Each selecteditem In CType(e.Data.GetData(GetType(ListBox.SelectedObjectCollection)), ListBox.SelectedObjectCollection)

                Dim ItemToadd As Object = selecteditem
                ListBox1.Items.Add(ItemToadd)

            Next

            ' Removal runs from the last selected entry to the first because each Remove shrinks
            ' SelectedItems, and a forward loop would skip entries. Removing by ToString finds the
            ' items because the lists hold the strings added by Load and Button2.
            For x = ListBox2.SelectedItems.Count - 1 To 0 Step -1
                Dim ItemToRemove As Object = ListBox2.SelectedItems(x).ToString
                ListBox2.Items.Remove(ItemToRemove)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Mirror of ListBox1_DragDrop: acts only for drags that began in ListBox1, adding the dragged
    ''' items here and removing them from ListBox1.
    ''' </summary>
    Private Sub ListBox2_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox2.DragDrop

        If (Origine_DATI = "LISTBOX1") Then

            For Each selecteditem In CType(e.Data.GetData(GetType(ListBox.SelectedObjectCollection)), ListBox.SelectedObjectCollection)

                Dim ItemToadd As Object = selecteditem
                ListBox2.Items.Add(ItemToadd)

            Next

            For x = ListBox1.SelectedItems.Count - 1 To 0 Step -1
                Dim ItemToRemove As Object = ListBox1.SelectedItems(x).ToString
                ListBox1.Items.Remove(ItemToRemove)
            Next

        End If

    End Sub

    Private Sub ListBox1_DragOver(sender As Object, e As DragEventArgs) Handles ListBox1.DragOver

        ' Move is offered only when the drag carries a list selection; any other data gets None
        ' and cannot be dropped. The source list is not checked here, so a drop on the same list
        ' shows Move but DragDrop ignores it.
        If e.Data.GetDataPresent(GetType(ListBox.SelectedObjectCollection)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub ListBox2_DragOver(sender As Object, e As DragEventArgs) Handles ListBox2.DragOver

        ' Same rule as ListBox1_DragOver, applied to drags over ListBox2.
        If e.Data.GetDataPresent(GetType(ListBox.SelectedObjectCollection)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

End Class
