' Sets up a form that shows a cable table in one grid and the interconnections of the selected
' cable in a second grid, each bound to its own BindingSource and given a saved layout. The load
' handler builds the cable query from the bridge toggle and, in network mode, from the saved board
' setting. It loads the cables first, then loads the interconnections filtered by the current
' cable's CAVO value, so the second load depends on the first. It then records the starting zoom
' values, checks for cable fields that contain spaces and offers to show those rows, and logs the
' opening. A row-change guard stops the cursor moving in the cable grid while a cable code update
' flag is set.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports BGA_rep.REPORT_Cavi_evo
Imports System.Management
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starting row height and record selector width of the cable grid, captured at load together
    ''' with the column widths as the zoom baseline.
    ''' </summary>
    Dim BGA_Zoom_rowHeight, BGA_Zoom_recSelWidth As Integer
    ''' <summary>
    ''' Starting font size of the grid's Normal style, the third part of the zoom baseline.
    ''' </summary>
    Dim BGA_Zoom_fontSize As Single

    ''' <summary>
    ''' BindingSource2 feeds the interconnection grid and is public; BindingSource1 feeds the cable
    ''' grid and stays private.
    ''' </summary>
    Public WithEvents BindingSource2 As System.Windows.Forms.BindingSource
    Private WithEvents BindingSource1 As System.Windows.Forms.BindingSource


    Private Sub PRJ_Tabella_CAVIevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Lets pending window messages be processed before the wait cursor is set and the long
            ' load starts.
            Application.DoEvents()
            Cursor = Cursors.WaitCursor

            StartUP_Label.Visible = False
            ' The current time is written into a label that stays hidden.
            StartUP_Label.Text = Date.Now.ToString
            RibbonINFO.Visible = False

            RibbonComboBox1.SelectedIndex = 0

            C1TrueDBGrid1.Width = 10000
            C1TrueDBGrid1.Height = 10000
            C1TrueDBGrid2.Width = 10000
            C1TrueDBGrid2.Height = 10000

            C1TrueDBGrid1.DataSource = BindingSource1
            C1TrueDBGrid1.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_CAV.Grd-01.xml")

            C1TrueDBGrid2.DataSource = BindingSource2
            C1TrueDBGrid2.LoadLayout(My.Application.Info.DirectoryPath & "\Cevo.PRJ_TAB_CAV.Grd-02.xml")

            Dim Qry_STRING As String

            Qry_STRING = "SELECT * FROM TABELLA_CAVI "
            ' The toggle shows either cables whose code starts with BRIDGE or all the others,
            ' never both; for example, "BRIDGE-01" appears only while the toggle is pressed.
            If RibbonToggleButton1.Pressed = True Then
                Qry_STRING = Qry_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO LIKE 'BRIDGE%' "
            Else
                Qry_STRING = Qry_STRING & "WHERE TABELLA_CAVI.CODICE_CAVO NOT LIKE 'BRIDGE%' "
            End If

            If My.Settings.ProjectNAME_NETWORK_VERSION = True Then
                Load_DataBASE_ReferenceBOARD()

                Dim Board_Parameters() As String
                ' The setting holds a board and optionally a terminal block, separated by "|".
                ' With "Q1|X2" the split gives two parts, so Count - 1 = 1 and both
                ' QUADRO_RIFERIMENTO and DA_MORSETTIERA are filtered; with "Q1" only the board
                ' filter applies. Parts after the second are ignored, and single quotes are
                ' doubled so each value stays inside its SQL literal.
                Board_Parameters = Split(My.Settings.User_NETWORK_board, "|")
                If Board_Parameters.Count - 1 > 0 Then
                    Qry_STRING = Qry_STRING & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & Replace(Board_Parameters(0).ToString, "'", "''") & "' AND TABELLA_CAVI.DA_MORSETTIERA LIKE '" & Replace(Board_Parameters(1).ToString, "'", "''") & "' "
                Else
                    Qry_STRING = Qry_STRING & "AND TABELLA_CAVI.QUADRO_RIFERIMENTO LIKE '" & Replace(My.Settings.User_NETWORK_board, "'", "''") & "' "
                End If
            Else
                ' Outside network mode the board combo box is hidden.
                RibbonComboBox7.Visible = False
            End If

            ' ORDER BY is appended last, so every AND condition added above falls before it.
            Qry_STRING = Qry_STRING & "ORDER BY " & QRY_STRING_Order_TabellaCavi

            Load_DataBASE_TC(Qry_STRING)
            Aggiorna_Riferimenti_Cavi()

            ' This must run after Load_DataBASE_TC because it reads CAVO from the cable grid's
            ' current row, so the interconnections shown follow that cable.
            Qry_STRING = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID "
            Load_DataBASE_TI(Qry_STRING)

            If My.Settings.User_NETWORK_active = True Then
                ' In network-active mode the menu item's handler is run directly, as if it had
                ' been clicked.
                ToolStripMenuItem5_Click(sender, e)
            End If

            '-------------------------------------------------------
            Cursor = Cursors.Default

            ' The size is read before Dock is set to None and then restored, so undocking keeps
            ' the current size; the form is then placed at the top-left corner.
            Dim Form_Width As Integer = Me.Size.Width
            Dim Form_Height As Integer = Me.Size.Height
            Me.Dock = DockStyle.None
            Me.Size = New Size(Form_Width, Form_Height)
            Me.Location = New Point(0, 0)
            C1DockingTab1.AutoHiding = True
            ToolStripDropDownButton2.Enabled = False
            ' Two specific user names enable ToolStripDropDownButton2; for every other user it
            ' stays disabled.
            If My.Settings.User_NAME = "USR01" Then
                ToolStripDropDownButton2.Enabled = True
            End If
            If My.Settings.User_NAME = "USR02" Then
                ToolStripDropDownButton2.Enabled = True
            End If
            '-------------------------------------------------------
            C1SplitterPanel1.Collapsible = True
            C1SplitterPanel2.Collapsible = True

            ' Interconnection mode starts off, and the ribbon buttons below are disabled to match.
            Active_Interconnection = False

            RibbonButton17.Enabled = False
            RibbonButton18.Enabled = False
            RibbonButton19.Enabled = False
            RibbonComboBox4.Enabled = False

            RibbonButton27.Enabled = False
            RibbonButton28.Enabled = False
            RibbonButton29.Enabled = False

            ' Giving panel 1 twice the client height and panel 2 zero height hands all the space
            ' to the cable grid, so the interconnection panel starts collapsed.
            C1SplitterPanel1.Height = Me.ClientSize.Height * 2
            C1SplitterPanel2.Height = 0

            RibbonComboBox7.TextAreaWidth = 150

            C1TrueDBGrid2.RowHeight = 18
            C1TrueDBGrid2.Splits(0).DisplayColumns("FILO").Visible = False

            C1TrueDBGrid1.VisualStyle = My.Settings.BGA_VisualStyle
            C1TrueDBGrid2.VisualStyle = My.Settings.BGA_VisualStyle

            Dim my_style_to_display As New C1.Win.C1TrueDBGrid.Style
            Dim fD As New Font(my_style_to_display.Font, FontStyle.Bold)
            my_style_to_display.Font = fD
            my_style_to_display.BackColor = Color.LimeGreen
            my_style_to_display.ForeColor = Color.Black
            ' Cells in display column 2 that match the regex "C.Evo" are shown bold, black on lime
            ' green; the dot matches any character, so "C-Evo" matches as well.
            C1TrueDBGrid1.Splits(0).DisplayColumns(2).AddRegexCellStyle(C1.Win.C1TrueDBGrid.CellStyleFlag.AllCells, my_style_to_display, "C.Evo")

            ' Column widths are stored in display order as the zoom baseline.
            For Each my_column As C1.Win.C1TrueDBGrid.C1DisplayColumn In C1TrueDBGrid1.Splits(0).DisplayColumns
                BGA_Zoom_colWidths.Add(CSng(my_column.Width))
            Next

            BGA_Zoom_rowHeight = C1TrueDBGrid1.RowHeight
            BGA_Zoom_recSelWidth = C1TrueDBGrid1.RecordSelectorWidth
            BGA_Zoom_fontSize = C1TrueDBGrid1.Styles("Normal").Font.Size
            '-------------------------------------------------------

            Verifica_Revisioni_Cavi_Nulle()
            Verifica_Revisioni_Interconnessioni_Nulle()
            ' The connection import flag is reset each time the form loads.
            My.Settings.Funzione_Importazione_Connessioni_ATTIVA = False

            Dim SQL_StringCommand As String
            ' Finds cables where any of the five text fields starts with, ends with or contains a
            ' space, leaving out fields that are exactly one space; for example, " Q1" matches '
            ' %' and "Q 1" matches '% %'.
            SQL_StringCommand = "SELECT * FROM TABELLA_CAVI WHERE (((TABELLA_CAVI.QUADRO_RIFERIMENTO) Like ' %' And (TABELLA_CAVI.QUADRO_RIFERIMENTO)<>' ')) OR (((TABELLA_CAVI.DA_QUADRO) Like ' %' And (TABELLA_CAVI.DA_QUADRO)<>' ')) OR (((TABELLA_CAVI.DA_MORSETTIERA) Like ' %' And (TABELLA_CAVI.DA_MORSETTIERA)<>' ')) OR (((TABELLA_CAVI.A_QUADRO) Like ' %' And (TABELLA_CAVI.A_QUADRO)<>' ')) OR (((TABELLA_CAVI.A_MORSETTIERA) Like ' %' And (TABELLA_CAVI.A_MORSETTIERA)<>' ')) OR (((TABELLA_CAVI.QUADRO_RIFERIMENTO) Like '% ' And (TABELLA_CAVI.QUADRO_RIFERIMENTO)<>' ')) OR (((TABELLA_CAVI.DA_QUADRO) Like '% ' And (TABELLA_CAVI.DA_QUADRO)<>' ')) OR (((TABELLA_CAVI.DA_MORSETTIERA) Like '% ' And (TABELLA_CAVI.DA_MORSETTIERA)<>' ')) OR (((TABELLA_CAVI.A_QUADRO) Like '% ' And (TABELLA_CAVI.A_QUADRO)<>' ')) OR (((TABELLA_CAVI.A_MORSETTIERA) Like '% ' And (TABELLA_CAVI.A_MORSETTIERA)<>' ')) OR (((TABELLA_CAVI.QUADRO_RIFERIMENTO) Like '% %' And (TABELLA_CAVI.QUADRO_RIFERIMENTO)<>' ')) OR (((TABELLA_CAVI.DA_QUADRO) Like '% %' And (TABELLA_CAVI.DA_QUADRO)<>' ')) OR (((TABELLA_CAVI.DA_MORSETTIERA) Like '% %' And (TABELLA_CAVI.DA_MORSETTIERA)<>' ')) OR (((TABELLA_CAVI.A_QUADRO) Like '% %' And (TABELLA_CAVI.A_QUADRO)<>' ')) OR (((TABELLA_CAVI.A_MORSETTIERA) Like '% %' And (TABELLA_CAVI.A_MORSETTIERA)<>' ')); "

            Dim dbConnection As New OleDb.OleDbConnection(My.Settings.BGA_PRJ_strConn)
            ' The Finally block closes the connection even when Fill throws.
            dbConnection.Open()
            Dim ds As New DataSet
            Try
                Dim dataAdapter1 As New OleDb.OleDbDataAdapter(SQL_StringCommand, dbConnection)
                dataAdapter1.Fill(ds, "TMP_TABLE")
                ds.AcceptChanges()
            Finally
                dbConnection.Close()
            End Try

            ' Count - 1 <> -1 holds whenever at least one row was found.
            If ds.Tables("TMP_TABLE").Rows.Count - 1 <> -1 Then
                ' No is the default button. Answering Yes replaces the cable grid's rows with the
                ' ones found and reloads the interconnections for the new current cable.
                If MessageBox.Show("Attention is present the space character in the data of current table of cables." & vbNewLine & "Do you want to display this data ?", "Pelrerio Info", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Load_DataBASE_TC(SQL_StringCommand)
                    Aggiorna_Riferimenti_Cavi()
                    Qry_STRING = "Select * From TABELLA_INTERCONNESSIONI WHERE CAVO = '" & Replace(C1TrueDBGrid1.Columns("CAVO").Value.ToString, "'", "''") & "' ORDER BY ID "
                    Load_DataBASE_TI(Qry_STRING)
                End If
            End If

            '20241009 VISTO CHE NON LI TIENE IN OGNI CONDIZIONE è MEGLIO HARD CODED
            If My.Settings.CONFIG_QR_Code_Active = False Then
                QRCodeAlwaysActiveToolStripMenuItem.Checked = False
            End If

            ' When the setting is on, the QR code button's handler runs as if it had been pressed.
            If My.Settings.CONFIG_QR_Code_Active = True Then
                RibbonButton31_Click(sender, e)
            End If
            '-------------------------------------------------------
            ' AGGIUNTA DATABASE REPLACE
            If My.Settings.User_NAME = "USR01" And My.Settings.User_PASS = "PASSWORD_PLACEHOLDER" Then
                ' The replace menu item is enabled only when both the user name and the stored
                ' pass setting equal fixed values.
                ReplaceDataToolStripMenuItem.Enabled = True
            Else
                ReplaceDataToolStripMenuItem.Enabled = False
            End If

            RegistrazioneEVENTO("OPEN " & Me.Text)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Clipboard.Clear()
            ' A StackFrame created with no arguments refers to this handler, so its name goes into
            ' the message, which is copied to the clipboard, shown to the user and logged.
            Dim sf As New StackFrame
            Dim currentMethodName As String = sf.GetMethod.Name
            Dim testo_errore As String = ex.Message & vbCrLf & "(" & Me.Name & " - " & currentMethodName & ")"
            Clipboard.SetText(testo_errore)
            MsgBox(testo_errore, vbCritical, "DalroZo Error information ...")
            RegistrazioneEVENTO("Error: " & testo_errore)
        End Try
    End Sub

    Private Sub C1TrueDBGrid1_BeforeRowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles C1TrueDBGrid1.BeforeRowColChange
        ' While the cable code update flag is True, every row or column change in the cable grid
        ' is cancelled, so the current row stays fixed until the flag is cleared.
        If Codice_Cavo_in_Aggiornamento = True Then
            e.Cancel = True
        End If
    End Sub
End Class
