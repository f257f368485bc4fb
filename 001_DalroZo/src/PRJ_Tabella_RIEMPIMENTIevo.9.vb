' Drives a form that pairs a grid of cables with a grid of the fill records of the cable at the
' current row. On load it picks the menu set for local-filling or normal mode, builds the cable
' query and loads both grids. It records the baseline grid sizes and the opening time. On close,
' FormClosing runs first: in local-filling mode it uploads the local data to the project database
' only when no NETWORK_USERS row carries the update lock, and otherwise cancels the close.
' FormClosed then checks pending changes, closes the companion routes form, saves layouts and logs
' the session.
Imports C1.C1Excel
Imports System.Data.OleDb
Partial Public Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    Private Sub PRJ_Tabella_RIEMPIMENTIevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' DoEvents lets pending paint messages run before the wait cursor is shown.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            StartUP_Label.Visible = False
            ' The hidden label holds the opening timestamp as text, and FormClosed parses it back
            ' to work out the session length.
            StartUP_Label.Text = Date.Now.ToString
            RibbonComboBox1.SelectedIndex = 0

            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_RIE.Grd-01.xml")
            C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_RIE.Grd-02.xml")

            ' Local-filling mode enables the upload item and the two plain exit items and disables
            ' save-and-exit; normal mode does the reverse. The even-row colour and the title
            ' suffix show which mode is active.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                C1TrueDBGrid2.Styles("EvenRow").BackColor = Color.Aquamarine
                ToolStripMenuItem5.Enabled = True
                Text += " [Local Filling]"
                ExitToolStripMenuItem.Enabled = True
                ExitWithoutSavingToolStripMenuItem.Enabled = True
                SaveAndExitToolStripMenuItem.Enabled = False
            Else
                C1TrueDBGrid2.Styles("EvenRow").BackColor = Color.PaleTurquoise
                ToolStripMenuItem5.Enabled = False
                ExitToolStripMenuItem.Enabled = False
                ExitWithoutSavingToolStripMenuItem.Enabled = False
                SaveAndExitToolStripMenuItem.Enabled = True
            End If

            ' Cables whose code starts with BRIDGE are always excluded.
            Dim QRY_STRING As String = "SELECT * FROM TABELLA_CAVI "
            QRY_STRING += "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "

            If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                ' A setting such as "Q1|X2" limits rows to board Q1 and terminal block X2, while a
                ' value without "|" filters on the board alone. Parts after the second are
                ' ignored, and single quotes are doubled so they stay inside the SQL literals.
                Dim SplitStringList() = Split(My.Settings.User_NETWORK_board, "|")
                If SplitStringList.Count - 1 > 0 Then
                    QRY_STRING += "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" + Replace(SplitStringList(0).ToString, "'", "''") + "' " +
                                  "AND TABELLA_CAVI.DA_MORSETTIERA LIKE '" + Replace(SplitStringList(1).ToString, "'", "''") + "' "
                Else
                    QRY_STRING += "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" + Replace(My.Settings.User_NETWORK_board, "'", "''") + "' "
                End If
            End If
            ' QRY_STRING_Order is a form-level ORDER BY clause.
            QRY_STRING += "ORDER BY " & QRY_STRING_Order

            Load_DataBASE(QRY_STRING)
            Aggiorna_Dati_Griglia()

            ' This must run after the cable grid is loaded, because it reads CAVO from that grid's
            ' current row to choose which fill rows the second grid shows.
            QRY_STRING = "Select * From TABELLA_RIEMPIMENTI WHERE CAVO = '" + Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") + "' ORDER BY ID "
            Load_DataBASE_RIEMPIMENTI(QRY_STRING)
            ' Gives the first panel three fifths of the width, so a 1000-pixel container puts the
            ' splitter at 600.
            SplitContainer1.SplitterDistance = SplitContainer1.Width / 5 * 3

            Me.Cursor = Cursors.Default

            ' The size is captured before Dock is cleared and then reapplied, so the undocked form
            ' keeps its current dimensions and sits at the top-left corner.
            Dim TORMEDOR_l As Integer = Size.Width
            Dim TORMEDOR_h As Integer = Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New Size(TORMEDOR_l, TORMEDOR_h)
            Me.Location = New Point(0, 0)

            ToolStripDropDownButton2.Enabled = False
            ' The dropdown stays disabled except for two specific user names.
            If My.Settings.User_NAME = "IXMEBEX" Then ToolStripDropDownButton2.Enabled = True
            If My.Settings.User_NAME = "TORMEDOR" Then ToolStripDropDownButton2.Enabled = True

            Dim [DIM] As Size = System.Windows.Forms.SystemInformation.PrimaryMonitorSize()
            Dim TORMEDOR_WH As Integer = [DIM].Width * 15 / 567 / 2.54

            DimW.Visible = False
            DimH.Visible = False

            ToolStripButton4.Enabled = False

            C1TrueDBGrid1.VisualStyle = CType(My.Settings.TORMEDOR_VisualStyle, C1.Win.C1TrueDBGrid.VisualStyle)
            C1TrueDBGrid2.VisualStyle = CType(My.Settings.TORMEDOR_VisualStyle, C1.Win.C1TrueDBGrid.VisualStyle)

            RibbonProgressBar1.Visible = False

            ' Baseline column widths, row height, record-selector width and font size are taken
            ' after the saved layout is applied. They are stored in the form-level zoom fields.
            For Each GRD As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                TORMEDOR_Zoom_colWidths.Add(CType(GRD.Width, Single))
            Next
            TORMEDOR_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            TORMEDOR_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            TORMEDOR_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size

            Verifica_Revisioni_Nulle()

            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("OPEN " + Text)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' A new StackFrame here resolves to the enclosing method, so the message names the
            ' handler that failed. Every handler in this form uses this same pattern.
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            ' The error text is also placed on the clipboard so the user can paste it.
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub PRJ_Tabella_RIEMPIMENTIevo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' This runs after FormClosing, so in local-filling mode the upload has already been
            ' attempted before these checks.
            Verifica_Modifiche_DataBASE_RIEMPIMENTI()
            Verifica_Modifiche_DataBASE_CAVI()

            ' The loop stops after the first match because closing a form removes it from
            ' OpenForms and shifts the indices the loop is using.
            For I = 0 To Application.OpenForms.Count - 1
                If Not Application.OpenForms(I).Name.ToString = "MDIParent1" Then
                    If Application.OpenForms(I).Name.ToString = "PRJ_Tabella_RIEMPIMENTIevo_PERCORSI" Then
                        Application.OpenForms(I).Close()
                        Exit For
                    End If
                End If
            Next
            ' Layouts are saved only at 100% zoom, which keeps scaled widths out of the layout
            ' files that Load reads back.
            If Zoom100.Checked = True Then
                C1TrueDBGrid1.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_RIE.Grd-01.xml")
                C1TrueDBGrid2.SaveLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_RIE.Grd-02.xml")
            End If

            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("CLOSE " + Text)
            ' The elapsed minutes count minute boundaries between the two times: opened 10:15:50
            ' and closed 11:02:10 gives 47. Date.Parse must read the text that Date.Now.ToString
            ' wrote under the same culture.
            TORMEDOR_Event_MANAGEMENT.RegistrazioneSTATISTICA(" (" + StartUP_Label.Text + ")-(" + Date.Now.ToString + ")  | Working AREA: " + Text +
                                                         " | Working TIME minutes: " + DateDiff(DateInterval.Minute, Date.Parse(StartUP_Label.Text), Date.Now).ToString)
            Visible = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try

    End Sub


    Private Sub PRJ_Tabella_RIEMPIMENTIevo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The lock check and upload run only in local-filling mode. The exit handlers set this
            ' setting just before calling Close, which decides whether an upload happens.
            If My.Settings.ProjectNAME_NETWORK_LocalFILLING = True Then
                Dim conn As OleDbConnection
                Dim ds As DataSet
                Dim da As OleDbDataAdapter
                Dim sqlString As String = "SELECT * FROM NETWORK_USERS WHERE NETWORK_USERS.NETUSER_NOTE = 'UPDATE_DB_PROJECT'"

                conn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)

                Try
                    conn.Open()
                    ds = New DataSet
                    da = New OleDbDataAdapter(sqlString, conn)
                    da.Fill(ds, "TMP_TABLE")
                    ds.AcceptChanges()
                Finally
                    conn.Close()
                End Try

                ' Zero lock rows means no other user is updating the project database, so the
                ' upload can proceed.
                If ds.Tables("TMP_TABLE").Rows.Count - 1 = -1 Then
                    Update_ProjectDb_From_LocalDB()
                Else
                    MsgBox("Project db locked by another user being update data, please wait ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                    Application.DoEvents()
                    Me.Cursor = Cursors.Default
                    ' If another user holds the lock, the close is cancelled and the form stays
                    ' open so the user can retry later.
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

#Region "Handles ..."
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
    End Sub

    ''' <summary>
    ''' Performs the same lock check as FormClosing but keeps the form open. After a successful
    ''' upload it reloads the routes form through its default instance.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        Try
            Dim conn As OleDbConnection
            Dim ds As DataSet
            Dim da As OleDbDataAdapter
            Dim sqlString As String = "SELECT * FROM NETWORK_USERS WHERE NETWORK_USERS.NETUSER_NOTE = 'UPDATE_DB_PROJECT'"

            conn = New OleDbConnection(My.Settings.TORMEDOR_PRJ_strConn)

            Try
                conn.Open()
                ds = New DataSet
                da = New OleDbDataAdapter(sqlString, conn)
                da.Fill(ds, "TMP_TABLE")
                ds.AcceptChanges()
            Finally
                conn.Close()
            End Try

            If ds.Tables("TMP_TABLE").Rows.Count - 1 = -1 Then
                Update_ProjectDb_From_LocalDB()
                PRJ_Tabella_RIEMPIMENTIevo_PERCORSI.Load_DataBASE("Select * From TABELLA_PERCORSI ORDER BY PERCORSO ")
                MsgBox("Upload data from Local Filling db to " + Chr(13) + Chr(10) + "Project db completed ...", MsgBoxStyle.Information, "Pelrerio Info")

            Else
                MsgBox("Project db locked by another user being update data, please wait ...", MsgBoxStyle.Exclamation, "Pelrerio Info")
                Application.DoEvents()
                Me.Cursor = Cursors.Default

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            ' Forces local-filling on so that FormClosing uploads the local data. Because the
            ' setting changes, later opens of this form also start in local-filling mode.
            My.Settings.ProjectNAME_NETWORK_LocalFILLING = True
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub ExitWithoutSavingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitWithoutSavingToolStripMenuItem.Click
        Try
            ' Turning local-filling off makes FormClosing skip the upload, so local data is
            ' discarded from the project's point of view.
            My.Settings.ProjectNAME_NETWORK_LocalFILLING = False
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    Private Sub SaveAndExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAndExitToolStripMenuItem.Click
        Try
            ' Normal-mode exit: with local-filling off, FormClosing does nothing and only the
            ' FormClosed checks run.
            My.Settings.ProjectNAME_NETWORK_LocalFILLING = False
            Me.Close()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the second combo with the PERCORSO of every row of the fill grid, in display order,
    ''' and selects the first entry. An empty grid leaves the combo and its selection untouched.
    ''' </summary>
    Private Sub ASCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ASCToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            If C1TrueDBGrid2.Splits(0).Rows.Count - 1 <> -1 Then
                RibbonComboBox2.Items.Clear()
                For I = 0 To C1TrueDBGrid2.Splits(0).Rows.Count - 1

                    RibbonComboBox2.Items.Add(C1TrueDBGrid2.Item(I, "PERCORSO").ToString)
                Next I
                RibbonComboBox2.SelectedIndex = 0
                MsgBox("Export Cabletray successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
            End If

            ' The wait cursor stays on while the confirmation box is shown and is reset only
            ' afterwards.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the ascending handler, but rows are added from last to first, so the last grid row
    ''' becomes the selected first entry.
    ''' </summary>
    Private Sub ReverseListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReverseListToolStripMenuItem.Click
        Try
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            If C1TrueDBGrid2.Splits(0).Rows.Count - 1 <> -1 Then
                RibbonComboBox2.Items.Clear()
                For I = C1TrueDBGrid2.Splits(0).Rows.Count - 1 To 0 Step -1
                    RibbonComboBox2.Items.Add(C1TrueDBGrid2.Item(I, "PERCORSO").ToString)
                Next I
                RibbonComboBox2.SelectedIndex = 0
                MsgBox("Export Cabletray successfully completed ...", MsgBoxStyle.Information, "Pelrerio Info")
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim MethodName As System.Reflection.MethodBase = New System.Diagnostics.StackFrame().GetMethod()
            Dim Message As String = ex.Message + Chr(13) + Chr(10) + "(" + Me.Name + " - " + MethodName.Name + ")"
            MsgBox(Message, MsgBoxStyle.Critical, "DalroZo error information ...")
            TORMEDOR_Event_MANAGEMENT.RegistrazioneEVENTO("Error: " + Message)
            Clipboard.Clear()
            Clipboard.SetText(Message)
        End Try
    End Sub
#End Region


End Class
