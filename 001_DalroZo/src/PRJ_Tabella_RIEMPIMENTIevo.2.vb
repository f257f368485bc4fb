' Drives a form with two C1TrueDBGrid tables: the cable table TABELLA_CAVI in C1TrueDBGrid1 and
' the fill table TABELLA_RIEMPIMENTI in C1TrueDBGrid2, each filled through OleDb from a query
' string the caller passes. Each load method keeps its dataset, adapter and command builder in
' class fields, mirrored into BGA_ fields. The matching Verifica_Modifiche method later reads
' those same fields to ask whether to write pending grid edits back, so a load must run before its
' save check. BGA_Zoom rescales both grids from stored base sizes, and Verifica_Revisioni_Nulle
' warns when fill rows lack a revision. Failures are reported by message box and clipboard instead
' of being thrown to the caller.
Imports System.Data.OleDb
Imports File_Management_Module.File_Management.FileLogCreation
Imports C1.Win.C1Ribbon.RibbonToolTip
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Drawing.Printing
Imports C1.Win.C1TrueDBGrid.BaseGrid

Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

#Region "ROUTINE codice ZOOMER"
    ''' <summary>
    ''' Every size is computed from the TORMEDOR_Zoom_ base values times pcnt, never from the
    ''' current size, so repeated calls don't compound. With a base row height of 20, pcnt 1.5 gives
    ''' 30 and a later pcnt 1 returns to 20. CInt rounds to the nearest integer, with halves going
    ''' to the even value.
    ''' </summary>
    Private Sub BGA_Zoom(ByVal pcnt As Single)
        Try
            C1TrueDBGrid1.RowHeight = CInt(TORMEDOR_Zoom_rowHeight * pcnt)
            C1TrueDBGrid2.RowHeight = CInt(TORMEDOR_Zoom_rowHeight * pcnt)

            C1TrueDBGrid1.RecordSelectorWidth = CInt(TORMEDOR_Zoom_recSelWidth * pcnt)
            C1TrueDBGrid2.RecordSelectorWidth = CInt(TORMEDOR_Zoom_recSelWidth * pcnt)

            ' A new Font is built because a Font's size is read-only; the family is kept from the
            ' current Normal style.
            C1TrueDBGrid1.Styles("Normal").Font = New Font(C1TrueDBGrid1.Styles("Normal").Font.FontFamily, TORMEDOR_Zoom_fontSize * pcnt)
            C1TrueDBGrid2.Styles("Normal").Font = New Font(C1TrueDBGrid2.Styles("Normal").Font.FontFamily, TORMEDOR_Zoom_fontSize * pcnt)

            ' Both grids read their widths by position from the same TORMEDOR_Zoom_colWidths list.
            ' It must hold at least as many entries as each grid has display columns, or the
            ' lookup throws and only the message box below is shown.
            For index As Integer = 0 To C1TrueDBGrid1.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid1.Splits(0).DisplayColumns(index).Width = CInt(CType(TORMEDOR_Zoom_colWidths(index), Single) * pcnt)
            Next index

            For index As Integer = 0 To C1TrueDBGrid2.Splits(0).DisplayColumns.Count - 1
                C1TrueDBGrid2.Splits(0).DisplayColumns(index).Width = CInt(CType(TORMEDOR_Zoom_colWidths(index), Single) * pcnt)
            Next index
        Catch ex As Exception
            ' Sizes set before the failing step stay applied, so the grids can be left partly
            ' rescaled.
            Clipboard.Clear()
            Clipboard.SetText(ex.Message)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Load Database"
    Public Sub Load_DataBASE(ByVal QRY_STRING As String)
        Try
            ' The query is stored in the settings before anything runs, so it is recorded even
            ' when the load then fails.
            My.Settings.TORMEDOR_LastQRY = QRY_STRING
            Dim TORMEDOR_QRY As String = QRY_STRING

            ' A new connection replaces the field on each call; it is opened here and closed once
            ' the grid is bound.
            TORMEDOR_connection = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection.Open()
            ' The dataset and adapter are built in locals and stored in the fields only after Fill
            ' succeeds. If Fill throws, the fields still match the dataset the grid is bound to.
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDb.OleDbDataAdapter(TORMEDOR_QRY, TORMEDOR_connection)
            ' The command builder tied to the adapter supplies the insert, update and delete SQL
            ' that the Update in Verifica_Modifiche_DataBASE_CAVI uses.
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "TABELLA_CAVI")
            TORMEDOR_dataset = newDataset : TORMEDOR_dataadapter = newAdapter : TORMEDOR_builder = newBuilder
            ' The BGA_ fields point to the same objects, not copies, so edits made through either
            ' name reach one dataset.
            BGA_dataset = TORMEDOR_dataset : BGA_dataadapter = TORMEDOR_dataadapter : BGA_builder = TORMEDOR_builder

            BindingSource1.DataSource = TORMEDOR_dataset
            BindingSource1.DataMember = "TABELLA_CAVI"
            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.SetDataBinding(BindingSource1, "TABELLA_CAVI", True)
            TORMEDOR_connection.Close()

            ' These columns become read-only in the grid. A name missing from the query result
            ' throws after the data is already bound and lands in the catch, leaving later columns
            ' unlocked.
            C1TrueDBGrid1.Splits(0).DisplayColumns("CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("CODICE_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("SEZIONE_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("TIPO_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DIAMETRO_CAVO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("CODICE_FILO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("LUNGHEZZA_TOTALE").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("QUADRO_RIFERIMENTO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DA_QUADRO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("DA_MORSETTIERA").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("A_QUADRO").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("A_MORSETTIERA").Locked = True
            C1TrueDBGrid1.Splits(0).DisplayColumns("LIVELLO_CAVO").Locked = True

        Catch ex As Exception
            ' The connection may already be closed here, or never opened; Close on a closed
            ' OleDbConnection does nothing.
            If TORMEDOR_connection IsNot Nothing Then TORMEDOR_connection.Close()
            Me.Cursor = Cursors.Default
            ' A StackFrame built here describes this method, so its name tags the message that is
            ' shown, logged through RegistrazioneEVENTO and copied to the clipboard.
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
    Public Sub Load_DataBASE_RIEMPIMENTI(ByVal QRY_STRING As String)
        Try


            ' The grid's new-row line is turned off before binding, so rows can't be added from
            ' the fill grid.
            C1TrueDBGrid2.AllowAddNew = False

            Dim TORMEDOR_QRY As String = QRY_STRING
            ' The setting picks between the local-filling connection string and the shared project
            ' one. Unlike Load_DataBASE, this method does not store the query in the settings.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING Then
                TORMEDOR_connection_db2 = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn_LocalFILLING)
            Else
                TORMEDOR_connection_db2 = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            End If

            TORMEDOR_connection_db2.Open()
            ' The dataset and adapter are built in locals and stored in the fields only after Fill
            ' succeeds. If Fill throws, the fields still match the dataset the grid is bound to.
            Dim newDataset As New DataSet
            Dim newAdapter As New OleDb.OleDbDataAdapter(TORMEDOR_QRY, TORMEDOR_connection_db2)
            Dim newBuilder As New OleDb.OleDbCommandBuilder(newAdapter)
            newAdapter.Fill(newDataset, "TABELLA_RIEMPIMENTI")
            TORMEDOR_dataset_db2 = newDataset : TORMEDOR_dataadapter_db2 = newAdapter : TORMEDOR_builder_db2 = newBuilder
            BGA_dataset_db2 = TORMEDOR_dataset_db2 : BGA_dataadapter_db2 = TORMEDOR_dataadapter_db2 : BGA_builder_db2 = TORMEDOR_builder_db2
            BindingSource2.DataSource = TORMEDOR_dataset_db2
            BindingSource2.DataMember = "TABELLA_RIEMPIMENTI"
            C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.SetDataBinding(BindingSource2, "TABELLA_RIEMPIMENTI", True)
            TORMEDOR_connection_db2.Close()

            ' Locks the cable and route columns, which follow the same missing-name rule as the
            ' cable grid.
            C1TrueDBGrid2.Splits(0).DisplayColumns("CAVO").Locked = True
            C1TrueDBGrid2.Splits(0).DisplayColumns("PERCORSO").Locked = True
            C1TrueDBGrid2.Splits(0).DisplayColumns("INSTRADAMENTO_CAD").Locked = True

        Catch ex As Exception
            If TORMEDOR_connection_db2 IsNot Nothing Then TORMEDOR_connection_db2.Close()
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
#End Region

#Region "Procedure varie"
    Private Sub Verifica_Revisioni_Nulle()
        Try
            Dim TORMEDOR_QRY As String
            Dim TORMEDOR_connection_temp As OleDbConnection
            Dim TORMEDOR_dataadapter_temp As OleDbDataAdapter
            Dim TORMEDOR_dataset_temp As DataSet


            ' Both the LIKE test and IS NULL are needed because a NULL revision never matches
            ' LIKE. This read always goes through the project connection string, whatever the
            ' local-filling setting used by Load_DataBASE_RIEMPIMENTI.
            TORMEDOR_QRY = "Select * From TABELLA_RIEMPIMENTI WHERE REVISIONE_RIEMPIMENTO LIKE '' OR REVISIONE_RIEMPIMENTO IS NULL "
            TORMEDOR_connection_temp = New OleDb.OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)
            TORMEDOR_connection_temp.Open()
            ' The inner Finally closes the temporary connection even when Fill throws; the error
            ' then reaches the outer catch.
            Try
                TORMEDOR_dataset_temp = New DataSet
                TORMEDOR_dataadapter_temp = New OleDb.OleDbDataAdapter(TORMEDOR_QRY, TORMEDOR_connection_temp)
                TORMEDOR_dataadapter_temp.Fill(TORMEDOR_dataset_temp, "TMP_TABLE")
                TORMEDOR_dataset_temp.AcceptChanges()
            Finally
                TORMEDOR_connection_temp.Close()
            End Try
            ' Count - 1 <> -1 holds for any Count of 1 or more, so one row or fifty give the same
            ' single warning.
            If TORMEDOR_dataset_temp.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                'MENSAGGIO DI INFORMAZIONE CAVI SENZA REVISIONE SE PRESENTI:
                MsgBox("Warning: cabletray routed without revision please correct ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                ' Lets pending window messages, such as repaints after the dialog closes, be
                ' handled before the cursor is reset.
                Application.DoEvents()
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
    ''' <summary>
    ''' EndEdit commits a cell still being edited, so it counts in GetChanges. GetChanges returns
    ''' Nothing when no row is added, modified or deleted, and then nothing is asked. If no load has
    ''' run, TORMEDOR_dataset_db2 is Nothing, and the call throws and is reported by the catch.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE_RIEMPIMENTI()
        Try
            Application.DoEvents()
            BindingSource2.EndEdit()
            Dim REPLY As MsgBoxResult
            If IsNothing(TORMEDOR_dataset_db2.GetChanges()) Then
                'Nulla da segnalare...
            Else
                REPLY = MessageBox.Show("The CABLETRAY database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If REPLY = DialogResult.Yes Then
                    ' With AcceptChangesDuringUpdate on, rows written by Update are marked
                    ' unchanged, so a check right after a save finds nothing and does not ask
                    ' again.
                    TORMEDOR_dataadapter_db2.AcceptChangesDuringUpdate = True
                    TORMEDOR_dataadapter_db2.Update(TORMEDOR_dataset_db2, "TABELLA_RIEMPIMENTI")
                    ' The generated update command is stored on the adapter after the save and is
                    ' used by later Update calls.
                    TORMEDOR_dataadapter_db2.UpdateCommand = TORMEDOR_builder_db2.GetUpdateCommand
                Else
                    'Nulla da salvare...Continua elaborazione
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same save check on the cable dataset, adapter and builder filled by Load_DataBASE.
    ''' If the user answers No, the changes stay pending in the dataset and are offered again on the
    ''' next call.
    ''' </summary>
    Public Sub Verifica_Modifiche_DataBASE_CAVI()
        Try
            Application.DoEvents()
            BindingSource1.EndEdit()
            Dim REPLY As MsgBoxResult
            If IsNothing(TORMEDOR_dataset.GetChanges()) Then
                'Nulla da segnalare...
            Else
                REPLY = MessageBox.Show("The CABLE database has been modified, do you want to save it ? ", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If REPLY = DialogResult.Yes Then
                    TORMEDOR_dataadapter.AcceptChangesDuringUpdate = True
                    TORMEDOR_dataadapter.Update(TORMEDOR_dataset, "TABELLA_CAVI")
                    TORMEDOR_dataadapter.UpdateCommand = TORMEDOR_builder.GetUpdateCommand
                Else
                    'Nulla da salvare...Continua elaborazione
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim currentMethodName = New StackFrame().GetMethod()
            Dim MsgTitle As String = ex.Message & ControlChars.NewLine & "(" & Me.Name & " - " & currentMethodName.Name & ")"
            MsgBox(MsgTitle, MsgBoxStyle.Critical, "DalroZo error information ...")
            Call TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " & MsgTitle)
            Clipboard.Clear()
            Clipboard.SetText(MsgTitle)
        End Try
    End Sub
#End Region

End Class
